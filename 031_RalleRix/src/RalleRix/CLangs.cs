/*
 * Imported COM interface over _CLangs; with no CoClass, it cannot be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("0A49D48A-E94B-5AD3-B3E5-4BAC9FF6EC8D")]
    public interface CLangs : _CLangs
    {
    }
}
