/*
 * Member-less COM interface; casting a COM object to it only checks support through
 * QueryInterface.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("DA7A7DAE-B4E1-5010-9023-938C03F8CDB0")]
    public interface _IActionGlobalEvent
    {
    }
}
