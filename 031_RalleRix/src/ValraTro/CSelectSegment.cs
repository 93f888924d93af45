/*
 * Writing new CSelectSegment() creates a CSelectSegmentClass and returns it through this
 * interface, which adds nothing to _CSelectSegment.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using VBA;

namespace ValraTro
{
    [CoClass(typeof(CSelectSegmentClass))]
    [Guid("D739DC6E-0847-4DD5-9202-634BB93B8955")]
    [ComImport]
    public interface CSelectSegment : _CSelectSegment
    {
    }
}
