/*
 * Declares the COM-imported CCustomizationHelper interface; its CoClass attribute makes `new
 * CCustomizationHelper()` create CCustomizationHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CCustomizationHelperClass))]
    [Guid("443A5D28-5038-4DF2-A295-9F84A26D3F89")]
    [ComImport]
    public interface CCustomizationHelper : _CCustomizationHelper
    {
    }
}
