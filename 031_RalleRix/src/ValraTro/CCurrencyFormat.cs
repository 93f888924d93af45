/*
 * Writing new CCurrencyFormat() creates a CCurrencyFormatClass and returns it through this
 * interface, which adds nothing to _CCurrencyFormat.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCurrencyFormatClass))]
    [Guid("FB439A29-E2CB-43F8-B215-9B335906E1E5")]
    [ComImport]
    public interface CCurrencyFormat : _CCurrencyFormat
    {
    }
}
