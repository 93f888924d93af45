/*
 * Declares the COM-imported CTermHelper interface; its CoClass attribute makes `new CTermHelper()`
 * create CTermHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CTermHelperClass))]
    [Guid("CD9EF1E1-AFC0-57B4-BEBE-6607954D2826")]
    [ComImport]
    public interface CTermHelper : _CTermHelper
    {
    }
}
