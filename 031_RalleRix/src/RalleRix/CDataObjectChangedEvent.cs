/*
 * Empty imported COM interface that is identified only by its GUID and has no CoClass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("1800F187-E48D-5F4C-BAD9-348E28CA4C88")]
    public interface CDataObjectChangedEvent
    {
    }
}
