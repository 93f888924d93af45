/*
 * new CSearchUtils() creates a CSearchUtilsClass; its callable members are those of _CSearchUtils.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using VBA;

namespace DynaSearchLib
{
    [CoClass(typeof(CSearchUtilsClass))]
    [Guid("DFC96F60-AAB5-4741-83C9-2BAC92BB7411")]
    [ComImport]
    public interface CSearchUtils : _CSearchUtils
    {
    }
}
