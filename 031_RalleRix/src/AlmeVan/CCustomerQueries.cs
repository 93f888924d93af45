/*
 * Declares the COM-imported CCustomerQueries interface; its CoClass attribute makes `new
 * CCustomerQueries()` create CCustomerQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CCustomerQueriesClass))]
    [Guid("5781812C-02F9-49CE-BFB9-32B9CC699E9F")]
    [ComImport]
    public interface CCustomerQueries : _CCustomerQueries
    {
    }
}
