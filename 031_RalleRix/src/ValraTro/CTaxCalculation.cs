/*
 * Writing new CTaxCalculation() creates a CTaxCalculationClass and returns it through this
 * interface; all of its members are inherited from _CTaxCalculation, and it declares none of its
 * own.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CTaxCalculationClass))]
    [Guid("8CE25DA0-BC08-4BC6-B6AA-13398D12CD01")]
    [ComImport]
    public interface CTaxCalculation : _CTaxCalculation
    {
    }
}
