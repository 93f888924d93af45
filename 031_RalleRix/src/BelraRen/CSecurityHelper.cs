/*
 * Declares the COM-imported CSecurityHelper interface; its CoClass attribute makes `new
 * CSecurityHelper()` create CSecurityHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(CSecurityHelperClass))]
    [Guid("70743908-6418-4B75-AE7B-220169288C5E")]
    [ComImport]
    public interface CSecurityHelper : _CSecurityHelper
    {
    }
}
