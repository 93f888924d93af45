/*
 * Declares the COM interface CTooltip; new CTooltip() in C# creates a CTooltipClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CTooltipClass))]
    [Guid("D9427FD7-7835-4CAB-88AE-7877B79F22D6")]
    [ComImport]
    public interface CTooltip : _CTooltip
    {
    }
}
