/*
 * Hidden, COM-invisible managed interface exposing the single CanExecuteAction event to managed
 * subscribers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CActions_Event
    {
        event __CActions_CanExecuteActionEventHandler CanExecuteAction;
    }
}
