/*
 * Writing new CSegmentDefOrder() creates a CSegmentDefOrderClass and returns it through this
 * interface, which adds nothing to _CSegmentDefOrder.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using VBA;

namespace ValraTro
{
    [CoClass(typeof(CSegmentDefOrderClass))]
    [Guid("AD22BE91-6D5C-48FA-AACE-A6965E12F6CB")]
    [ComImport]
    public interface CSegmentDefOrder : _CSegmentDefOrder
    {
    }
}
