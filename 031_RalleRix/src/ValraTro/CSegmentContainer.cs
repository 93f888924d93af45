/*
 * Writing new CSegmentContainer() creates a CSegmentContainerClass and returns it through this
 * interface, which adds nothing to _CSegmentContainer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSegmentContainerClass))]
    [Guid("444B5D92-A42E-4460-A812-D3AFC8500B2C")]
    [ComImport]
    public interface CSegmentContainer : _CSegmentContainer
    {
    }
}
