/*
 * Writing new CCustAgingTrx() creates a CCustAgingTrxClass and returns it through this interface,
 * which adds nothing to _CCustAgingTrx.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCustAgingTrxClass))]
    [Guid("F87C44B2-FFE4-423F-8566-032A46FDFC81")]
    [ComImport]
    public interface CCustAgingTrx : _CCustAgingTrx
    {
    }
}
