/*
 * Hidden managed interface with two events, RaisingEvent and CanExecuteAction, neither of them
 * exported to COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CEvents_Event
    {
        event __CEvents_RaisingEventEventHandler RaisingEvent;
        event __CEvents_CanExecuteActionEventHandler CanExecuteAction;
    }
}
