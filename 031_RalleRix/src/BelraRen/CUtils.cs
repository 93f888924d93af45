/*
 * Declares the COM-imported CUtils interface; its CoClass attribute makes `new CUtils()` create
 * CUtilsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("74AC13C6-7E99-40F2-B706-6D3082A5AFCB")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
