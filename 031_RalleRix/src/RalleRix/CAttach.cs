/*
 * Exposes only a read-only Filename; with no CoClass, C# cannot create it with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("58F15EAE-2B6D-5E51-B565-AF3F717AB64B")]
    public interface CAttach
    {
        string Filename { get; }
    }
}
