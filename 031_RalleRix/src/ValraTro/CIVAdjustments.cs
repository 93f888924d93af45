/*
 * Writing new CIVAdjustments() creates a CIVAdjustmentsClass and returns it through this
 * interface; all of its members are inherited from _CIVAdjustments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CIVAdjustmentsClass))]
    [Guid("A752C95F-50EA-4CD8-8540-6C1E8C301ECC")]
    [ComImport]
    public interface CIVAdjustments : _CIVAdjustments
    {
    }
}
