/*
 * Declares the COM-imported CSupplierHelper interface; its CoClass attribute makes `new
 * CSupplierHelper()` create CSupplierHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CSupplierHelperClass))]
    [Guid("7DD5F700-BD01-44A5-ABA3-C3CCFB36A0AF")]
    [ComImport]
    public interface CSupplierHelper : AlmeVan._CSupplierHelper
    {
    }
}
