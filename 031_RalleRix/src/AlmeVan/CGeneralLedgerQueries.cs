/*
 * Declares the COM-imported CGeneralLedgerQueries interface; its CoClass attribute makes `new
 * CGeneralLedgerQueries()` create CGeneralLedgerQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CGeneralLedgerQueriesClass))]
    [Guid("D58E7450-B46D-403C-BC31-5B714634D94E")]
    [ComImport]
    public interface CGeneralLedgerQueries : _CGeneralLedgerQueries
    {
    }
}
