/*
 * Declares the COM-imported CInventoryQueries interface; its CoClass attribute makes `new
 * CInventoryQueries()` create CInventoryQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CInventoryQueriesClass))]
    [Guid("D4F27A1C-A013-49FC-AACC-241DCBBC2661")]
    [ComImport]
    public interface CInventoryQueries : AlmeVan._CInventoryQueries
    {
    }
}
