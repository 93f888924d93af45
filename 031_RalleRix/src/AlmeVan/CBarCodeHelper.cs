/*
 * Declares the COM-imported CBarCodeHelper interface; its CoClass attribute makes `new
 * CBarCodeHelper()` create CBarCodeHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CBarCodeHelperClass))]
    [Guid("A8819872-C0E0-4703-AA2F-D568730E901D")]
    [ComImport]
    public interface CBarCodeHelper : _CBarCodeHelper
    {
    }
}
