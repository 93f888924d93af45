/*
 * COM interface CUtils over _CUtils; through CoClass, new CUtils() creates a CUtilsClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;
using VBA;

namespace LormeVio
{
    [CoClass(typeof(CUtilsClass))]
    [Guid("BFD3C569-068E-45BC-93F2-5A37234E3289")]
    [ComImport]
    public interface CUtils : _CUtils
    {
    }
}
