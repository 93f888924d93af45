/*
 * Groups four events that .NET handlers can subscribe to: ProcessCreated, ProcessTerminated,
 * OperationCancelled and ProcessFound. ComVisible(false) keeps it out of COM exports, and FHidden
 * hides it in type-library browsers.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CProcessHelper_Event
    {
        event __CProcessHelper_ProcessCreatedEventHandler ProcessCreated;
        event __CProcessHelper_ProcessTerminatedEventHandler ProcessTerminated;
        event __CProcessHelper_OperationCancelledEventHandler OperationCancelled;
        event __CProcessHelper_ProcessFoundEventHandler ProcessFound;
    }
}
