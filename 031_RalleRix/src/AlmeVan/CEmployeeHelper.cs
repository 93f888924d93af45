/*
 * Declares the COM-imported CEmployeeHelper interface over _CEmployeeHelper; its CoClass attribute
 * makes `new CEmployeeHelper()` create CEmployeeHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SyraLia;
using LormeVio;
using VBA;

namespace AlmeVan
{
    [CoClass(typeof(CEmployeeHelperClass))]
    [Guid("BE4B1DE6-0AFE-40B9-8211-65AE75AB2766")]
    [ComImport]
    public interface CEmployeeHelper : _CEmployeeHelper
    {
    }
}
