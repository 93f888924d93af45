/*
 * Writing new CGJAdjustments() creates a CGJAdjustmentsClass and returns it through this
 * interface, which adds nothing to _CGJAdjustments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CGJAdjustmentsClass))]
    [Guid("27AAAE5C-7B56-4E8B-B88B-D7840F547E0A")]
    [ComImport]
    public interface CGJAdjustments : _CGJAdjustments
    {
    }
}
