/*
 * Declares the COM-imported CParamBuilderHelper interface; its CoClass attribute makes `new
 * CParamBuilderHelper()` create CParamBuilderHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CParamBuilderHelperClass))]
    [Guid("D071C6E0-A607-423A-9D5A-4BE27FA074B3")]
    [ComImport]
    public interface CParamBuilderHelper : _CParamBuilderHelper
    {
    }
}
