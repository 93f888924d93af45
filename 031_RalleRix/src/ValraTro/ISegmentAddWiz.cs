/*
 * Writing new ISegmentAddWiz() creates an ISegmentAddWizClass that offers _ISegmentAddWiz and the
 * events of __ISegmentAddWiz_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(ISegmentAddWizClass))]
    [Guid("9ECBBE7E-4334-4EBE-9C31-B146BC15B54F")]
    [ComImport]
    public interface ISegmentAddWiz : ValraTro._ISegmentAddWiz, ValraTro.__ISegmentAddWiz_Event
    {
    }
}
