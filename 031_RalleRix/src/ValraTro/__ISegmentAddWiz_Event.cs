/*
 * Gives managed code an event view of the __ISegmentAddWiz source interface. ComEventInterface
 * sends each ShowStructure add or remove to __ISegmentAddWiz_EventProvider, which hooks the
 * handler to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    [ComEventInterface(typeof(__ISegmentAddWiz), typeof(__ISegmentAddWiz_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __ISegmentAddWiz_Event
    {
        event __ISegmentAddWiz_ShowStructureEventHandler ShowStructure;
    }
}
