using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
    /// <summary>
    /// One error of a connection's Errors: its number and description.
    /// </summary>
    [ComImport()]
    [Guid("2C6E1B4D-9A3F-4E58-8B7C-1D0F6A5E3B21")]
    public interface CError
    {
        int ErrorNumber { get; }
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
