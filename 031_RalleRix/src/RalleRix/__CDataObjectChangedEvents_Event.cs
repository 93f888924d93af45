/*
 * Hidden, COM-invisible interface exposing the single Process event to managed subscribers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CDataObjectChangedEvents_Event
    {
        event __CDataObjectChangedEvents_ProcessEventHandler Process;
    }
}
