/*
 * Declares the CApplication COM interface over _CApplication; because of CoClass, new
 * CApplication() creates a CApplicationClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CApplicationClass))]
    [Guid("632D7CA2-F7DD-4411-B48D-5BA2B86AFD92")]
    [ComImport]
    public interface CApplication : _CApplication
    {
    }
}
