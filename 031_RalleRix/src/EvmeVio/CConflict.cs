/*
 * Memberless COM interface; without a CoClass, new cannot create one.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("2D7FE55B-B32B-59F3-9440-1E0A137F0A46")]
    public interface CConflict
    {
    }
}
