/*
 * Declares the COM-imported CCountryHelper interface; its CoClass attribute makes `new
 * CCountryHelper()` create CCountryHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CCountryHelperClass))]
    [Guid("ABEB2DC2-2950-4319-BBF1-9356BA2BAC07")]
    [ComImport]
    public interface CCountryHelper : _CCountryHelper
    {
    }
}
