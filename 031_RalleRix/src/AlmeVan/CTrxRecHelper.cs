/*
 * Declares the COM-imported CTrxRecHelper interface; its CoClass attribute makes `new
 * CTrxRecHelper()` create CTrxRecHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [CoClass(typeof(CTrxRecHelperClass))]
    [Guid("9C6AB2A7-EC29-5FDC-998B-21ADDD009908")]
    [ComImport]
    public interface CTrxRecHelper : _CTrxRecHelper
    {
    }
}
