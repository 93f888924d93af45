/*
 * Empty imported COM interface with no CoClass, so code cannot construct it with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("A55368E1-8C52-5EE2-AC95-577E0B43790E")]
    public interface CCustomDefaultPerm
    {
    }
}
