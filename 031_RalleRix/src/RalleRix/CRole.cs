/*
 * Imported COM interface over _CRole; with no CoClass, it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("6AC220C3-6D18-5B3C-A312-CF76BB6DF2CC")]
    public interface CRole : _CRole
    {
    }
}
