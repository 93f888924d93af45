/*
 * Writing new CSegmentDefs() creates a CSegmentDefsClass and returns it through this interface,
 * which adds nothing to _CSegmentDefs.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;

namespace ValraTro
{
    [CoClass(typeof(CSegmentDefsClass))]
    [Guid("D196CE78-A29B-42F4-A650-B143EC2ACC20")]
    [ComImport]
    public interface CSegmentDefs : _CSegmentDefs
    {
    }
}
