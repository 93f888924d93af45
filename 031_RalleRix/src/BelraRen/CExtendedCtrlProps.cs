/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace BelraRen
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("1566C12A-6D14-5B32-A8DE-F0EBBC09FD01")]
    public interface CExtendedCtrlProps
    {
    }
}
