/*
 * Writing new CSuppAgingTrx() creates a CSuppAgingTrxClass and returns it through this interface;
 * all of its members are inherited from _CSuppAgingTrx.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CSuppAgingTrxClass))]
    [Guid("CD2E0C0B-B08D-48D8-AFC2-6BAFD60514E0")]
    [ComImport]
    public interface CSuppAgingTrx : _CSuppAgingTrx
    {
    }
}
