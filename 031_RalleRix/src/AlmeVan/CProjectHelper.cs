/*
 * Declares the COM-imported CProjectHelper interface; its CoClass attribute makes `new
 * CProjectHelper()` create CProjectHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CProjectHelperClass))]
    [Guid("AC5C73C5-D2E7-4976-A78B-68AD277201BD")]
    [ComImport]
    public interface CProjectHelper : AlmeVan._CProjectHelper
    {
    }
}
