/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("B66164FB-89FC-5CB5-BEFC-57E24DF47EFA")]
    public interface CCustPmtInfo
    {
    }
}
