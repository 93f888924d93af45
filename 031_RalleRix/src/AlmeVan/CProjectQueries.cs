/*
 * Declares the COM-imported CProjectQueries interface; its CoClass attribute makes `new
 * CProjectQueries()` create CProjectQueriesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CProjectQueriesClass))]
    [Guid("B876C1F5-6A70-48C3-99A3-3089BC013237")]
    [ComImport]
    public interface CProjectQueries : AlmeVan._CProjectQueries
    {
    }
}
