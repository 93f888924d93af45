/*
 * Declares the COM-imported CDataSetWrapper interface; its CoClass attribute makes `new
 * CDataSetWrapper()` create CDataSetWrapperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CDataSetWrapperClass))]
    [Guid("2833F7FA-CC52-4D62-B290-CDD001144D11")]
    [ComImport]
    public interface CDataSetWrapper : _CDataSetWrapper
    {
    }
}
