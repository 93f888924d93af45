/*
 * Declares the COM-imported CTaxHelper interface; its CoClass attribute makes `new CTaxHelper()`
 * create CTaxHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CTaxHelperClass))]
    [Guid("6969E9E0-1BBD-5144-BB43-A43901C45A6C")]
    [ComImport]
    public interface CTaxHelper : _CTaxHelper
    {
    }
}
