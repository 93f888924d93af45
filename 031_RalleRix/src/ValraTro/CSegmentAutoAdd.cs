/*
 * Writing new CSegmentAutoAdd() creates a CSegmentAutoAddClass that offers _CSegmentAutoAdd
 * together with LormeVio._ISyncAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSegmentAutoAddClass))]
    [Guid("0D15D0F7-C498-401C-BED0-F96914E24661")]
    [ComImport]
    public interface CSegmentAutoAdd : _CSegmentAutoAdd, LormeVio._ISyncAction
    {
    }
}
