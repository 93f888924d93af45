/*
 * Declares no members; no CoClass, so instances can't be made with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("390BB5AA-D399-5373-B429-2700298C004B")]
    public interface _ISectionConfig
    {
    }
}
