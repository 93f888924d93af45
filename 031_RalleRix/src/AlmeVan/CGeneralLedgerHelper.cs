/*
 * Declares a COM-imported interface over _CGeneralLedgerHelper with no CoClass, so `new
 * CGeneralLedgerHelper()` cannot compile.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("21F3F707-296E-52A2-B104-ED042A41BAA2")]
    public interface CGeneralLedgerHelper : _CGeneralLedgerHelper
    {
    }
}
