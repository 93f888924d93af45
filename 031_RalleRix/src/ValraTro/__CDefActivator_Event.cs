/*
 * A .NET event view of the activator's COM source interface: adding a handler to Activate goes
 * through __CDefActivator_EventProvider, which connects it to __CDefActivator.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using VBA;

namespace ValraTro
{
    [ComEventInterface(typeof(__CDefActivator), typeof(__CDefActivator_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CDefActivator_Event
    {
        event __CDefActivator_ActivateEventHandler Activate;
    }
}
