/*
 * An empty COM interface known only by its IID; it declares no callable members and has no
 * coclass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("2DD92B58-A4C6-5ECD-ABD0-C40B40EBC709")]
    public interface CIVEntry
    {
    }
}
