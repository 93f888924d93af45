/*
 * Writing new CSegmentAddWiz() creates a CSegmentAddWizClass that offers _CSegmentAddWiz together
 * with LormeVio._ISyncAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSegmentAddWizClass))]
    [Guid("3A1F1CF4-5100-40EC-8735-5ACDBAC10DA3")]
    [ComImport]
    public interface CSegmentAddWiz : _CSegmentAddWiz, LormeVio._ISyncAction
    {
    }
}
