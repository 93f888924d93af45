/*
 * Writing new CCurrencyInfo() creates a CCurrencyInfoClass and returns it through this interface,
 * which adds nothing to _CCurrencyInfo.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCurrencyInfoClass))]
    [Guid("B180833E-F1AB-4DF3-A4BE-5419E6A949F3")]
    [ComImport]
    public interface CCurrencyInfo : _CCurrencyInfo
    {
    }
}
