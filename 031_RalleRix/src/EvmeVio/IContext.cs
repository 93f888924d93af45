using System.Runtime.InteropServices;

namespace EvmeVio
{
    /// <summary>
    /// An object whose log entries share a context (the LogManager's CreateContext), such as an
    /// automated task for one run.
    /// </summary>
    [Guid("927E84FC-E657-51E4-ACD9-C6D1C1FABD69")]
    [ComImport]
    public interface IContext : _IContext
    {
        string Context { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
    }
}
