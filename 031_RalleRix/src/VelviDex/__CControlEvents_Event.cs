/*
 * Gives managed code eleven events it can subscribe to for the __CControlEvents source interface.
 * ComEventInterface sends each add or remove to __CControlEvents_EventProvider, which links the
 * handler to the COM object's matching event. Each event is typed by its own delegate, and that
 * delegate fixes how its arguments are marshaled.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [ComEventInterface(typeof(__CControlEvents), typeof(__CControlEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CControlEvents_Event
    {
        event __CControlEvents_EndFadeFxEventHandler EndFadeFx;
        event __CControlEvents_ValueChangeEventHandler ValueChange;
        event __CControlEvents_ValidateEventHandler Validate;
        /// <summary>
        /// RequestDataSource and RequestFoundationHelper hand objects over through ref parameters.
        /// Whatever a subscriber assigns there is marshaled back to the caller that raised the
        /// event.
        /// </summary>
        event __CControlEvents_RequestDataSourceEventHandler RequestDataSource;
        event __CControlEvents_KeyDownEventHandler KeyDown;
        event __CControlEvents_LockNotificationsEventHandler LockNotifications;
        event __CControlEvents_ShowAssociatedFormEventHandler ShowAssociatedForm;
        event __CControlEvents_ValidateValueEventHandler ValidateValue;
        event __CControlEvents_RequestFoundationHelperEventHandler RequestFoundationHelper;
        event __CControlEvents_ExecuteActionEventHandler ExecuteAction;
        event __CControlEvents_LaunchAddFieldWizardEventHandler LaunchAddFieldWizard;
    }
}
