/*
 * A COM interface with no members, identified to the runtime by its GUID.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("000AFDC3-5BBF-5828-A528-DFD03AF8F67D")]
    public interface _IExternalData
    {
    }
}
