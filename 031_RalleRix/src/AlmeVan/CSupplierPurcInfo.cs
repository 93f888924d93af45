/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("40B0181B-96F8-5120-919D-969E609A44C9")]
    public interface CSupplierPurcInfo
    {
    }
}
