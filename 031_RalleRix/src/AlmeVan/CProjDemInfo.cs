/*
 * Declares an empty COM-imported interface, identified only by its GUID, with no callable members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("D7E90218-DB13-56C1-9C8F-A44B4C22A15C")]
    public interface CProjDemInfo
    {
    }
}
