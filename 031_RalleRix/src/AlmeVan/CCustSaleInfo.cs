/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("591887A9-A74B-5ECC-B701-87D8BC0FE78F")]
    public interface CCustSaleInfo
    {
    }
}
