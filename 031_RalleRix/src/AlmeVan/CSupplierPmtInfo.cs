/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("613E9F04-EEC0-53CC-8756-B75CBF7D2F9E")]
    public interface CSupplierPmtInfo
    {
    }
}
