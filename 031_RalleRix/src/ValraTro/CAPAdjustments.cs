/*
 * Writing new CAPAdjustments() creates a CAPAdjustmentsClass and returns it as this interface;
 * every member comes from _CAPAdjustments.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CAPAdjustmentsClass))]
    [Guid("BE5F71D4-7AA2-4261-A836-8BFD7568FD66")]
    [ComImport]
    public interface CAPAdjustments : _CAPAdjustments
    {
    }
}
