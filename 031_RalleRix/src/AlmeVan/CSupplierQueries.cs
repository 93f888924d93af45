/*
 * Declares the COM-imported CSupplierQueries interface; its CoClass attribute makes `new
 * CSupplierQueries()` create CSupplierQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CSupplierQueriesClass))]
    [Guid("497465E8-C9C6-5FF6-9FE6-A2279EC46AE7")]
    [ComImport]
    public interface CSupplierQueries : _CSupplierQueries
    {
    }
}
