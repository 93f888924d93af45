using System.Runtime.InteropServices;

namespace ValraTro
{
    /// <summary>
    /// The entry object of the accounting application: every CPhoenixAppObject hands out the
    /// running CPhoenixApp.
    /// </summary>
    [Guid("0D5B8E3A-71C4-4E0F-A2D6-93B1F7C4E852")]
    [TypeLibType(4304)]
    [ComImport]
    public interface _CPhoenixAppObject
    {
        CPhoenixApp PhoenixApplication { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [CoClass(typeof(CPhoenixAppObjectClass))]
    [Guid("0D5B8E3A-71C4-4E0F-A2D6-93B1F7C4E852")]
    [ComImport]
    public interface CPhoenixAppObject : _CPhoenixAppObject
    {
    }
}
