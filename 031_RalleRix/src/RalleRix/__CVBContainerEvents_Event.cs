/*
 * Managed events for a COM source interface. Adding a handler to any of the eight events goes
 * through the provider type named in ComEventInterface. That provider hooks the COM object's
 * connection point, so each handler runs when the object fires the matching call. The interface is
 * hidden from COM and from type-library listings.
 */
using System;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComEventInterface(typeof(__CVBContainerEvents), typeof(__CVBContainerEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CVBContainerEvents_Event
    {
        event __CVBContainerEvents_LoadEventHandler Load;
        event __CVBContainerEvents_UnloadEventHandler Unload;
        event __CVBContainerEvents_ResizeEventHandler Resize;
        event __CVBContainerEvents_ActivateEventHandler Activate;
        event __CVBContainerEvents_KeyDownEventHandler KeyDown;
        event __CVBContainerEvents_KeyPressEventHandler KeyPress;
        event __CVBContainerEvents_KeyUpEventHandler KeyUp;
        event __CVBContainerEvents_QueryUnloadEventHandler QueryUnload;
    }
}
