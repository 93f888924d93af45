/*
 * Imported COM interface over _CQueries; with no CoClass, it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("8BCFC940-8F16-56BE-B187-8A70C7106D3A")]
    public interface CQueries : _CQueries
    {
    }
}
