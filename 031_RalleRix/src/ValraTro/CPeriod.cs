/*
 * An empty COM interface identified only by its IID; it declares no callable members and has no
 * coclass.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("B4B85078-9302-5F7C-92A9-0A7BBB146406")]
    public interface CPeriod
    {
    }
}
