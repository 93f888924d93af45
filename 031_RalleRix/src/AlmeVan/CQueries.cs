/*
 * Declares the COM-imported CQueries interface; its CoClass attribute makes `new CQueries()`
 * create CQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CQueriesClass))]
    [Guid("A5BF1293-9FA0-4A77-868C-805674199A1B")]
    [ComImport]
    public interface CQueries : AlmeVan._CQueries
    {
    }
}
