// The other half of the partial event providers: the events of the _Event interface each one
// implements, over its add_/remove_ methods, and the release of its sinks that its Dispose calls.
#pragma warning disable 465
namespace Microsoft.Office.Interop.Outlook
{
    // What the providers' Dispose runs: unadvises every sink still connected and releases the connection
    // point, so that the next add connects again. A source already gone is not an error here.
    internal static class EventProviderSinks
    {
        /// <summary>
        /// Serves the providers of both namespaces. The provider object is used only as the lock,
        /// and the connection point and sink list come in by ref, so the caller's own fields end up
        /// null.
        /// </summary>
        internal static void Release(object provider, ref System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint, ref System.Collections.ArrayList sinkHelpers)
        {
            // Two Release calls on one provider run one after the other; the second sees a null
            // connection point and returns at once.
            lock (provider)
            {
                // Fields are cleared before any COM call, so even when Unadvise or
                // ReleaseComObject throws, the provider keeps no connection point and no sink
                // list.
                System.Runtime.InteropServices.ComTypes.IConnectionPoint released = connectionPoint;
                System.Collections.ArrayList sinks = sinkHelpers;
                connectionPoint = null;
                sinkHelpers = null;
                // With no connection point held there is nothing to unadvise, and the sink list is
                // not looked at.
                if (released == null)
                {
                    return;
                }
                // Anything thrown in this block is caught and dropped. The sinks after the failing
                // one then stay advised, and the connection point is not passed to
                // ReleaseComObject.
                try
                {
                    // Sinks are unadvised in list order. If a connection point is held but the
                    // sink list is null, the foreach throws at once and ends in the catch.
                    foreach (object sinkHelper in sinks)
                    {
                        // The cookie is read by reflection from the public int field m_dwCookie,
                        // as _CustomTaskPaneEvents_SinkHelper declares it. A helper type without
                        // that field makes GetField return null, and the call then throws.
                        released.Unadvise((int)sinkHelper.GetType().GetField("m_dwCookie").GetValue(sinkHelper));
                    }
                    // Lowers the reference count of the runtime callable wrapper for the
                    // connection point; it is reached only when every Unadvise succeeded.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(released);
                }
                catch (System.Exception)
                {
                }
            }
        }
    }

    internal sealed partial class AccountSelectorEvents_EventProvider
    {
        /// <summary>
        /// An ordinary method named Finalize, not a C# destructor; such a declaration is what
        /// warning 465, disabled at the top, reports. It hands this provider's connection point and
        /// sink list to the shared helper, which nulls both.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class AccountsEvents_EventProvider
    {
        /// <summary>
        /// Same release for the accounts provider; a second call finds both fields already null and
        /// does nothing more.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class ApplicationEvents_EventProvider
    {
        /// <summary>
        /// Implemented explicitly, so subscribing needs a reference typed as
        /// ApplicationEvents_Event. The handler delegate goes unchanged to add_ItemSend, and
        /// removing it goes to remove_ItemSend.
        /// </summary>
        event ApplicationEvents_ItemSendEventHandler ApplicationEvents_Event.ItemSend
        {
            add { add_ItemSend(value); }
            remove { remove_ItemSend(value); }
        }
        event ApplicationEvents_NewMailEventHandler ApplicationEvents_Event.NewMail
        {
            add { add_NewMail(value); }
            remove { remove_NewMail(value); }
        }
        event ApplicationEvents_ReminderEventHandler ApplicationEvents_Event.Reminder
        {
            add { add_Reminder(value); }
            remove { remove_Reminder(value); }
        }
        event ApplicationEvents_OptionsPagesAddEventHandler ApplicationEvents_Event.OptionsPagesAdd
        {
            add { add_OptionsPagesAdd(value); }
            remove { remove_OptionsPagesAdd(value); }
        }
        event ApplicationEvents_StartupEventHandler ApplicationEvents_Event.Startup
        {
            add { add_Startup(value); }
            remove { remove_Startup(value); }
        }
        event ApplicationEvents_QuitEventHandler ApplicationEvents_Event.Quit
        {
            add { add_Quit(value); }
            remove { remove_Quit(value); }
        }

        /// <summary>
        /// Unadvises the sinks behind the six events above, then releases the connection point. The
        /// source stops calling those sinks, whatever delegates they still hold.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class ApplicationEvents_10_EventProvider
    {
        /// <summary>
        /// Its first six events repeat those of ApplicationEvents_Event in name and order, each
        /// forwarding to the add_/remove_ method of the same name.
        /// </summary>
        event ApplicationEvents_10_ItemSendEventHandler ApplicationEvents_10_Event.ItemSend
        {
            add { add_ItemSend(value); }
            remove { remove_ItemSend(value); }
        }
        event ApplicationEvents_10_NewMailEventHandler ApplicationEvents_10_Event.NewMail
        {
            add { add_NewMail(value); }
            remove { remove_NewMail(value); }
        }
        event ApplicationEvents_10_ReminderEventHandler ApplicationEvents_10_Event.Reminder
        {
            add { add_Reminder(value); }
            remove { remove_Reminder(value); }
        }
        event ApplicationEvents_10_OptionsPagesAddEventHandler ApplicationEvents_10_Event.OptionsPagesAdd
        {
            add { add_OptionsPagesAdd(value); }
            remove { remove_OptionsPagesAdd(value); }
        }
        event ApplicationEvents_10_StartupEventHandler ApplicationEvents_10_Event.Startup
        {
            add { add_Startup(value); }
            remove { remove_Startup(value); }
        }
        event ApplicationEvents_10_QuitEventHandler ApplicationEvents_10_Event.Quit
        {
            add { add_Quit(value); }
            remove { remove_Quit(value); }
        }
        /// <summary>
        /// AdvancedSearchComplete, AdvancedSearchStopped and MAPILogonComplete are the three events
        /// this interface has beyond the six of ApplicationEvents_Event in this file.
        /// </summary>
        event ApplicationEvents_10_AdvancedSearchCompleteEventHandler ApplicationEvents_10_Event.AdvancedSearchComplete
        {
            add { add_AdvancedSearchComplete(value); }
            remove { remove_AdvancedSearchComplete(value); }
        }
        event ApplicationEvents_10_AdvancedSearchStoppedEventHandler ApplicationEvents_10_Event.AdvancedSearchStopped
        {
            add { add_AdvancedSearchStopped(value); }
            remove { remove_AdvancedSearchStopped(value); }
        }
        event ApplicationEvents_10_MAPILogonCompleteEventHandler ApplicationEvents_10_Event.MAPILogonComplete
        {
            add { add_MAPILogonComplete(value); }
            remove { remove_MAPILogonComplete(value); }
        }
    }

    internal sealed partial class ApplicationEvents_11_EventProvider
    {
        /// <summary>
        /// The first nine events mirror ApplicationEvents_10_Event one for one; only the _11 prefix
        /// of the handler and interface types differs.
        /// </summary>
        event ApplicationEvents_11_ItemSendEventHandler ApplicationEvents_11_Event.ItemSend
        {
            add { add_ItemSend(value); }
            remove { remove_ItemSend(value); }
        }
        event ApplicationEvents_11_NewMailEventHandler ApplicationEvents_11_Event.NewMail
        {
            add { add_NewMail(value); }
            remove { remove_NewMail(value); }
        }
        event ApplicationEvents_11_ReminderEventHandler ApplicationEvents_11_Event.Reminder
        {
            add { add_Reminder(value); }
            remove { remove_Reminder(value); }
        }
        event ApplicationEvents_11_OptionsPagesAddEventHandler ApplicationEvents_11_Event.OptionsPagesAdd
        {
            add { add_OptionsPagesAdd(value); }
            remove { remove_OptionsPagesAdd(value); }
        }
        event ApplicationEvents_11_StartupEventHandler ApplicationEvents_11_Event.Startup
        {
            add { add_Startup(value); }
            remove { remove_Startup(value); }
        }
        event ApplicationEvents_11_QuitEventHandler ApplicationEvents_11_Event.Quit
        {
            add { add_Quit(value); }
            remove { remove_Quit(value); }
        }
        event ApplicationEvents_11_AdvancedSearchCompleteEventHandler ApplicationEvents_11_Event.AdvancedSearchComplete
        {
            add { add_AdvancedSearchComplete(value); }
            remove { remove_AdvancedSearchComplete(value); }
        }
        event ApplicationEvents_11_AdvancedSearchStoppedEventHandler ApplicationEvents_11_Event.AdvancedSearchStopped
        {
            add { add_AdvancedSearchStopped(value); }
            remove { remove_AdvancedSearchStopped(value); }
        }
        event ApplicationEvents_11_MAPILogonCompleteEventHandler ApplicationEvents_11_Event.MAPILogonComplete
        {
            add { add_MAPILogonComplete(value); }
            remove { remove_MAPILogonComplete(value); }
        }
        /// <summary>
        /// From NewMailEx on, the ten events here have no counterpart in the _10 provider above.
        /// </summary>
        event ApplicationEvents_11_NewMailExEventHandler ApplicationEvents_11_Event.NewMailEx
        {
            add { add_NewMailEx(value); }
            remove { remove_NewMailEx(value); }
        }
        /// <summary>
        /// The six ...ContextMenuDisplay events and ContextMenuClose are separate subscriptions,
        /// each with its own add_/remove_ pair, so a handler added to one receives none of the
        /// others.
        /// </summary>
        event ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler ApplicationEvents_11_Event.AttachmentContextMenuDisplay
        {
            add { add_AttachmentContextMenuDisplay(value); }
            remove { remove_AttachmentContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_FolderContextMenuDisplayEventHandler ApplicationEvents_11_Event.FolderContextMenuDisplay
        {
            add { add_FolderContextMenuDisplay(value); }
            remove { remove_FolderContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_StoreContextMenuDisplayEventHandler ApplicationEvents_11_Event.StoreContextMenuDisplay
        {
            add { add_StoreContextMenuDisplay(value); }
            remove { remove_StoreContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler ApplicationEvents_11_Event.ShortcutContextMenuDisplay
        {
            add { add_ShortcutContextMenuDisplay(value); }
            remove { remove_ShortcutContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_ViewContextMenuDisplayEventHandler ApplicationEvents_11_Event.ViewContextMenuDisplay
        {
            add { add_ViewContextMenuDisplay(value); }
            remove { remove_ViewContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_ItemContextMenuDisplayEventHandler ApplicationEvents_11_Event.ItemContextMenuDisplay
        {
            add { add_ItemContextMenuDisplay(value); }
            remove { remove_ItemContextMenuDisplay(value); }
        }
        event ApplicationEvents_11_ContextMenuCloseEventHandler ApplicationEvents_11_Event.ContextMenuClose
        {
            add { add_ContextMenuClose(value); }
            remove { remove_ContextMenuClose(value); }
        }
        event ApplicationEvents_11_ItemLoadEventHandler ApplicationEvents_11_Event.ItemLoad
        {
            add { add_ItemLoad(value); }
            remove { remove_ItemLoad(value); }
        }
        event ApplicationEvents_11_BeforeFolderSharingDialogEventHandler ApplicationEvents_11_Event.BeforeFolderSharingDialog
        {
            add { add_BeforeFolderSharingDialog(value); }
            remove { remove_BeforeFolderSharingDialog(value); }
        }

        /// <summary>
        /// Releases the sinks behind all sixteen events of this provider in one call. Passing by
        /// ref compiles only because the fields are exactly IConnectionPoint and ArrayList.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class ExplorerEvents_EventProvider
    {
        /// <summary>
        /// Eight explicit events. Activate and Deactivate, and each before/after pair such as
        /// BeforeFolderSwitch and FolderSwitch, are separate subscriptions forwarded to separate
        /// add_ methods.
        /// </summary>
        event ExplorerEvents_ActivateEventHandler ExplorerEvents_Event.Activate
        {
            add { add_Activate(value); }
            remove { remove_Activate(value); }
        }
        event ExplorerEvents_FolderSwitchEventHandler ExplorerEvents_Event.FolderSwitch
        {
            add { add_FolderSwitch(value); }
            remove { remove_FolderSwitch(value); }
        }
        event ExplorerEvents_BeforeFolderSwitchEventHandler ExplorerEvents_Event.BeforeFolderSwitch
        {
            add { add_BeforeFolderSwitch(value); }
            remove { remove_BeforeFolderSwitch(value); }
        }
        event ExplorerEvents_ViewSwitchEventHandler ExplorerEvents_Event.ViewSwitch
        {
            add { add_ViewSwitch(value); }
            remove { remove_ViewSwitch(value); }
        }
        event ExplorerEvents_BeforeViewSwitchEventHandler ExplorerEvents_Event.BeforeViewSwitch
        {
            add { add_BeforeViewSwitch(value); }
            remove { remove_BeforeViewSwitch(value); }
        }
        event ExplorerEvents_DeactivateEventHandler ExplorerEvents_Event.Deactivate
        {
            add { add_Deactivate(value); }
            remove { remove_Deactivate(value); }
        }
        event ExplorerEvents_SelectionChangeEventHandler ExplorerEvents_Event.SelectionChange
        {
            add { add_SelectionChange(value); }
            remove { remove_SelectionChange(value); }
        }
        event ExplorerEvents_CloseEventHandler ExplorerEvents_Event.Close
        {
            add { add_Close(value); }
            remove { remove_Close(value); }
        }
    }

    internal sealed partial class ExplorersEvents_EventProvider
    {
        /// <summary>
        /// A single event; code holding the provider's class type must cast it to
        /// ExplorersEvents_Event to subscribe.
        /// </summary>
        event ExplorersEvents_NewExplorerEventHandler ExplorersEvents_Event.NewExplorer
        {
            add { add_NewExplorer(value); }
            remove { remove_NewExplorer(value); }
        }
    }

    internal sealed partial class FoldersEvents_EventProvider
    {
        /// <summary>
        /// Release for the folders provider; exceptions from the COM side are dropped inside the
        /// helper, so this call does not throw them.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class FormRegionEvents_EventProvider
    {
        /// <summary>
        /// Close here belongs to FormRegionEvents_Event and is distinct from the Close of the
        /// explorer and inspector providers; each forwards to its own class's remove_Close.
        /// </summary>
        event FormRegionEvents_ExpandedEventHandler FormRegionEvents_Event.Expanded
        {
            add { add_Expanded(value); }
            remove { remove_Expanded(value); }
        }
        event FormRegionEvents_CloseEventHandler FormRegionEvents_Event.Close
        {
            add { add_Close(value); }
            remove { remove_Close(value); }
        }

        /// <summary>
        /// Clears this provider's connection point and sink list; a later call finds them null and
        /// returns without touching COM.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class InspectorEvents_EventProvider
    {
        /// <summary>
        /// Activate, Deactivate and Close share their names with three explorer events, but forward
        /// to this provider's own add_/remove_ methods.
        /// </summary>
        event InspectorEvents_ActivateEventHandler InspectorEvents_Event.Activate
        {
            add { add_Activate(value); }
            remove { remove_Activate(value); }
        }
        event InspectorEvents_DeactivateEventHandler InspectorEvents_Event.Deactivate
        {
            add { add_Deactivate(value); }
            remove { remove_Deactivate(value); }
        }
        event InspectorEvents_CloseEventHandler InspectorEvents_Event.Close
        {
            add { add_Close(value); }
            remove { remove_Close(value); }
        }

        /// <summary>
        /// Unadvises this provider's sinks while holding the lock on this provider, then releases
        /// its connection point.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class InspectorsEvents_EventProvider
    {
        /// <summary>
        /// A single event, forwarded like the others; the explicit implementation keeps it off the
        /// class's public surface.
        /// </summary>
        event InspectorsEvents_NewInspectorEventHandler InspectorsEvents_Event.NewInspector
        {
            add { add_NewInspector(value); }
            remove { remove_NewInspector(value); }
        }
    }

    internal sealed partial class ItemsEvents_EventProvider
    {
        /// <summary>
        /// ItemAdd, ItemChange and ItemRemove; ResultsEvents_EventProvider below declares the same
        /// three names.
        /// </summary>
        event ItemsEvents_ItemAddEventHandler ItemsEvents_Event.ItemAdd
        {
            add { add_ItemAdd(value); }
            remove { remove_ItemAdd(value); }
        }
        event ItemsEvents_ItemChangeEventHandler ItemsEvents_Event.ItemChange
        {
            add { add_ItemChange(value); }
            remove { remove_ItemChange(value); }
        }
        event ItemsEvents_ItemRemoveEventHandler ItemsEvents_Event.ItemRemove
        {
            add { add_ItemRemove(value); }
            remove { remove_ItemRemove(value); }
        }
    }

    internal sealed partial class MAPIFolderEvents_12_EventProvider
    {
        /// <summary>
        /// Both events are Before... events; this provider declares no after-move event.
        /// </summary>
        event MAPIFolderEvents_12_BeforeFolderMoveEventHandler MAPIFolderEvents_12_Event.BeforeFolderMove
        {
            add { add_BeforeFolderMove(value); }
            remove { remove_BeforeFolderMove(value); }
        }
        event MAPIFolderEvents_12_BeforeItemMoveEventHandler MAPIFolderEvents_12_Event.BeforeItemMove
        {
            add { add_BeforeItemMove(value); }
            remove { remove_BeforeItemMove(value); }
        }
    }

    internal sealed partial class NameSpaceEvents_EventProvider
    {
        /// <summary>
        /// OptionsPagesAdd also appears on the application providers; a handler added here is
        /// registered only through this provider's add_OptionsPagesAdd.
        /// </summary>
        event NameSpaceEvents_OptionsPagesAddEventHandler NameSpaceEvents_Event.OptionsPagesAdd
        {
            add { add_OptionsPagesAdd(value); }
            remove { remove_OptionsPagesAdd(value); }
        }
        event NameSpaceEvents_AutoDiscoverCompleteEventHandler NameSpaceEvents_Event.AutoDiscoverComplete
        {
            add { add_AutoDiscoverComplete(value); }
            remove { remove_AutoDiscoverComplete(value); }
        }

        /// <summary>
        /// Release for the namespace provider, run under the lock on this provider like every other
        /// call of the helper.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class NavigationPaneEvents_12_EventProvider
    {
        /// <summary>
        /// Release for the navigation pane provider; with no connection point held it only takes
        /// the lock and returns.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkBusinessCardControlEvents_EventProvider
    {
        /// <summary>
        /// The five mouse events Click, DoubleClick, MouseDown, MouseMove and MouseUp open every
        /// Olk... provider in this file that declares events, in this order.
        /// </summary>
        event OlkBusinessCardControlEvents_ClickEventHandler OlkBusinessCardControlEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkBusinessCardControlEvents_DoubleClickEventHandler OlkBusinessCardControlEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkBusinessCardControlEvents_MouseDownEventHandler OlkBusinessCardControlEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkBusinessCardControlEvents_MouseMoveEventHandler OlkBusinessCardControlEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkBusinessCardControlEvents_MouseUpEventHandler OlkBusinessCardControlEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }

        /// <summary>
        /// Takes the usual disposing flag but never reads it, so the release runs the same for true
        /// and false.
        /// </summary>
        void Dispose(bool disposing)
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkCategoryEvents_EventProvider
    {
        /// <summary>
        /// Eleven events: the five mouse events, then Enter, Exit, KeyDown, KeyPress, KeyUp and
        /// Change, the same list as the contact photo provider.
        /// </summary>
        event OlkCategoryEvents_ClickEventHandler OlkCategoryEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkCategoryEvents_DoubleClickEventHandler OlkCategoryEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkCategoryEvents_MouseDownEventHandler OlkCategoryEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkCategoryEvents_MouseMoveEventHandler OlkCategoryEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkCategoryEvents_MouseUpEventHandler OlkCategoryEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkCategoryEvents_EnterEventHandler OlkCategoryEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkCategoryEvents_ExitEventHandler OlkCategoryEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkCategoryEvents_KeyDownEventHandler OlkCategoryEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkCategoryEvents_KeyPressEventHandler OlkCategoryEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkCategoryEvents_KeyUpEventHandler OlkCategoryEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkCategoryEvents_ChangeEventHandler OlkCategoryEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
    }

    internal sealed partial class OlkCheckBoxEvents_EventProvider
    {
        /// <summary>
        /// Thirteen events: the eleven of the category provider plus AfterUpdate and BeforeUpdate;
        /// the list box and option button providers declare the same thirteen.
        /// </summary>
        event OlkCheckBoxEvents_ClickEventHandler OlkCheckBoxEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkCheckBoxEvents_DoubleClickEventHandler OlkCheckBoxEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkCheckBoxEvents_MouseDownEventHandler OlkCheckBoxEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkCheckBoxEvents_MouseMoveEventHandler OlkCheckBoxEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkCheckBoxEvents_MouseUpEventHandler OlkCheckBoxEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkCheckBoxEvents_EnterEventHandler OlkCheckBoxEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkCheckBoxEvents_ExitEventHandler OlkCheckBoxEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkCheckBoxEvents_KeyDownEventHandler OlkCheckBoxEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkCheckBoxEvents_KeyPressEventHandler OlkCheckBoxEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkCheckBoxEvents_KeyUpEventHandler OlkCheckBoxEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkCheckBoxEvents_ChangeEventHandler OlkCheckBoxEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkCheckBoxEvents_AfterUpdateEventHandler OlkCheckBoxEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkCheckBoxEvents_BeforeUpdateEventHandler OlkCheckBoxEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// Releases the sinks behind the thirteen check box events. If one Unadvise throws, the
        /// rest of the list is skipped, but the fields are still null.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkCommandButtonEvents_EventProvider
    {
        /// <summary>
        /// Twelve events, as for the check box but without Change.
        /// </summary>
        event OlkCommandButtonEvents_ClickEventHandler OlkCommandButtonEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkCommandButtonEvents_DoubleClickEventHandler OlkCommandButtonEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkCommandButtonEvents_MouseDownEventHandler OlkCommandButtonEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkCommandButtonEvents_MouseMoveEventHandler OlkCommandButtonEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkCommandButtonEvents_MouseUpEventHandler OlkCommandButtonEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkCommandButtonEvents_EnterEventHandler OlkCommandButtonEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkCommandButtonEvents_ExitEventHandler OlkCommandButtonEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkCommandButtonEvents_KeyDownEventHandler OlkCommandButtonEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkCommandButtonEvents_KeyPressEventHandler OlkCommandButtonEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkCommandButtonEvents_KeyUpEventHandler OlkCommandButtonEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkCommandButtonEvents_AfterUpdateEventHandler OlkCommandButtonEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkCommandButtonEvents_BeforeUpdateEventHandler OlkCommandButtonEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// Release for the command button provider; a second call does nothing more.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkContactPhotoEvents_EventProvider
    {
        /// <summary>
        /// Eleven events with the same names and order as the category provider.
        /// </summary>
        event OlkContactPhotoEvents_ClickEventHandler OlkContactPhotoEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkContactPhotoEvents_DoubleClickEventHandler OlkContactPhotoEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkContactPhotoEvents_MouseDownEventHandler OlkContactPhotoEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkContactPhotoEvents_MouseMoveEventHandler OlkContactPhotoEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkContactPhotoEvents_MouseUpEventHandler OlkContactPhotoEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkContactPhotoEvents_EnterEventHandler OlkContactPhotoEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkContactPhotoEvents_ExitEventHandler OlkContactPhotoEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkContactPhotoEvents_KeyDownEventHandler OlkContactPhotoEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkContactPhotoEvents_KeyPressEventHandler OlkContactPhotoEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkContactPhotoEvents_KeyUpEventHandler OlkContactPhotoEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkContactPhotoEvents_ChangeEventHandler OlkContactPhotoEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }

        /// <summary>
        /// Unadvises each sink by the cookie it carries, then drops the wrapper's reference to the
        /// connection point.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkDateControlEvents_EventProvider
    {
        /// <summary>
        /// Fourteen events: the check box's thirteen with DropButtonClick after Change; the time
        /// and time zone providers below use the same list.
        /// </summary>
        event OlkDateControlEvents_ClickEventHandler OlkDateControlEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkDateControlEvents_DoubleClickEventHandler OlkDateControlEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkDateControlEvents_MouseDownEventHandler OlkDateControlEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkDateControlEvents_MouseMoveEventHandler OlkDateControlEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkDateControlEvents_MouseUpEventHandler OlkDateControlEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkDateControlEvents_EnterEventHandler OlkDateControlEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkDateControlEvents_ExitEventHandler OlkDateControlEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkDateControlEvents_KeyDownEventHandler OlkDateControlEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkDateControlEvents_KeyPressEventHandler OlkDateControlEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkDateControlEvents_KeyUpEventHandler OlkDateControlEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkDateControlEvents_ChangeEventHandler OlkDateControlEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkDateControlEvents_DropButtonClickEventHandler OlkDateControlEvents_Event.DropButtonClick
        {
            add { add_DropButtonClick(value); }
            remove { remove_DropButtonClick(value); }
        }
        event OlkDateControlEvents_AfterUpdateEventHandler OlkDateControlEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkDateControlEvents_BeforeUpdateEventHandler OlkDateControlEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// Release for the date control provider; both of its fields are null afterwards, whether
        /// or not the COM calls succeeded.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkFrameHeaderEvents_EventProvider
    {
        /// <summary>
        /// As in the business card provider, the disposing flag is not read and the release runs
        /// the same either way.
        /// </summary>
        void Dispose(bool disposing)
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkInfoBarEvents_EventProvider
    {
        /// <summary>
        /// Only the five mouse events, forwarded one to one.
        /// </summary>
        event OlkInfoBarEvents_ClickEventHandler OlkInfoBarEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkInfoBarEvents_DoubleClickEventHandler OlkInfoBarEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkInfoBarEvents_MouseDownEventHandler OlkInfoBarEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkInfoBarEvents_MouseMoveEventHandler OlkInfoBarEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkInfoBarEvents_MouseUpEventHandler OlkInfoBarEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }

        /// <summary>
        /// Release for the info bar provider, under the lock on this provider.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkLabelEvents_EventProvider
    {
        /// <summary>
        /// The same five mouse events as the info bar provider.
        /// </summary>
        event OlkLabelEvents_ClickEventHandler OlkLabelEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkLabelEvents_DoubleClickEventHandler OlkLabelEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkLabelEvents_MouseDownEventHandler OlkLabelEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkLabelEvents_MouseMoveEventHandler OlkLabelEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkLabelEvents_MouseUpEventHandler OlkLabelEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }

        /// <summary>
        /// Release for the label provider; a second call returns at the null check.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkListBoxEvents_EventProvider
    {
        /// <summary>
        /// The same thirteen events as the check box provider, in the same order.
        /// </summary>
        event OlkListBoxEvents_ClickEventHandler OlkListBoxEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkListBoxEvents_DoubleClickEventHandler OlkListBoxEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkListBoxEvents_MouseDownEventHandler OlkListBoxEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkListBoxEvents_MouseMoveEventHandler OlkListBoxEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkListBoxEvents_MouseUpEventHandler OlkListBoxEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkListBoxEvents_EnterEventHandler OlkListBoxEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkListBoxEvents_ExitEventHandler OlkListBoxEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkListBoxEvents_KeyDownEventHandler OlkListBoxEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkListBoxEvents_KeyPressEventHandler OlkListBoxEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkListBoxEvents_KeyUpEventHandler OlkListBoxEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkListBoxEvents_ChangeEventHandler OlkListBoxEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkListBoxEvents_AfterUpdateEventHandler OlkListBoxEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkListBoxEvents_BeforeUpdateEventHandler OlkListBoxEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// Releases the sinks behind the list box's thirteen events in one pass over the sink list.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkOptionButtonEvents_EventProvider
    {
        /// <summary>
        /// The same thirteen events as the check box and list box providers.
        /// </summary>
        event OlkOptionButtonEvents_ClickEventHandler OlkOptionButtonEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkOptionButtonEvents_DoubleClickEventHandler OlkOptionButtonEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkOptionButtonEvents_MouseDownEventHandler OlkOptionButtonEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkOptionButtonEvents_MouseMoveEventHandler OlkOptionButtonEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkOptionButtonEvents_MouseUpEventHandler OlkOptionButtonEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkOptionButtonEvents_EnterEventHandler OlkOptionButtonEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkOptionButtonEvents_ExitEventHandler OlkOptionButtonEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkOptionButtonEvents_KeyDownEventHandler OlkOptionButtonEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkOptionButtonEvents_KeyPressEventHandler OlkOptionButtonEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkOptionButtonEvents_KeyUpEventHandler OlkOptionButtonEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkOptionButtonEvents_ChangeEventHandler OlkOptionButtonEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkOptionButtonEvents_AfterUpdateEventHandler OlkOptionButtonEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkOptionButtonEvents_BeforeUpdateEventHandler OlkOptionButtonEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }
    }

    internal sealed partial class OlkPageControlEvents_EventProvider
    {
        /// <summary>
        /// Release for the page control provider; its fields go to null before any COM call is
        /// made.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkSenderPhotoEvents_EventProvider
    {
        /// <summary>
        /// The five mouse events plus Change, six in all.
        /// </summary>
        event OlkSenderPhotoEvents_ClickEventHandler OlkSenderPhotoEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkSenderPhotoEvents_DoubleClickEventHandler OlkSenderPhotoEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkSenderPhotoEvents_MouseDownEventHandler OlkSenderPhotoEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkSenderPhotoEvents_MouseMoveEventHandler OlkSenderPhotoEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkSenderPhotoEvents_MouseUpEventHandler OlkSenderPhotoEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkSenderPhotoEvents_ChangeEventHandler OlkSenderPhotoEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }

        /// <summary>
        /// Release for the sender photo provider; exceptions from Unadvise or ReleaseComObject stay
        /// inside the helper.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkTimeControlEvents_EventProvider
    {
        /// <summary>
        /// The same fourteen events as the date control provider, DropButtonClick included.
        /// </summary>
        event OlkTimeControlEvents_ClickEventHandler OlkTimeControlEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkTimeControlEvents_DoubleClickEventHandler OlkTimeControlEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkTimeControlEvents_MouseDownEventHandler OlkTimeControlEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkTimeControlEvents_MouseMoveEventHandler OlkTimeControlEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkTimeControlEvents_MouseUpEventHandler OlkTimeControlEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkTimeControlEvents_EnterEventHandler OlkTimeControlEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkTimeControlEvents_ExitEventHandler OlkTimeControlEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkTimeControlEvents_KeyDownEventHandler OlkTimeControlEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkTimeControlEvents_KeyPressEventHandler OlkTimeControlEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkTimeControlEvents_KeyUpEventHandler OlkTimeControlEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkTimeControlEvents_ChangeEventHandler OlkTimeControlEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkTimeControlEvents_DropButtonClickEventHandler OlkTimeControlEvents_Event.DropButtonClick
        {
            add { add_DropButtonClick(value); }
            remove { remove_DropButtonClick(value); }
        }
        event OlkTimeControlEvents_AfterUpdateEventHandler OlkTimeControlEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkTimeControlEvents_BeforeUpdateEventHandler OlkTimeControlEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// The same release under the name Cleanup instead of Finalize or Dispose; the effect is
        /// the same, and a second call does nothing more.
        /// </summary>
        void Cleanup()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OlkTimeZoneControlEvents_EventProvider
    {
        /// <summary>
        /// The same fourteen events as the date and time control providers.
        /// </summary>
        event OlkTimeZoneControlEvents_ClickEventHandler OlkTimeZoneControlEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }
        event OlkTimeZoneControlEvents_DoubleClickEventHandler OlkTimeZoneControlEvents_Event.DoubleClick
        {
            add { add_DoubleClick(value); }
            remove { remove_DoubleClick(value); }
        }
        event OlkTimeZoneControlEvents_MouseDownEventHandler OlkTimeZoneControlEvents_Event.MouseDown
        {
            add { add_MouseDown(value); }
            remove { remove_MouseDown(value); }
        }
        event OlkTimeZoneControlEvents_MouseMoveEventHandler OlkTimeZoneControlEvents_Event.MouseMove
        {
            add { add_MouseMove(value); }
            remove { remove_MouseMove(value); }
        }
        event OlkTimeZoneControlEvents_MouseUpEventHandler OlkTimeZoneControlEvents_Event.MouseUp
        {
            add { add_MouseUp(value); }
            remove { remove_MouseUp(value); }
        }
        event OlkTimeZoneControlEvents_EnterEventHandler OlkTimeZoneControlEvents_Event.Enter
        {
            add { add_Enter(value); }
            remove { remove_Enter(value); }
        }
        event OlkTimeZoneControlEvents_ExitEventHandler OlkTimeZoneControlEvents_Event.Exit
        {
            add { add_Exit(value); }
            remove { remove_Exit(value); }
        }
        event OlkTimeZoneControlEvents_KeyDownEventHandler OlkTimeZoneControlEvents_Event.KeyDown
        {
            add { add_KeyDown(value); }
            remove { remove_KeyDown(value); }
        }
        event OlkTimeZoneControlEvents_KeyPressEventHandler OlkTimeZoneControlEvents_Event.KeyPress
        {
            add { add_KeyPress(value); }
            remove { remove_KeyPress(value); }
        }
        event OlkTimeZoneControlEvents_KeyUpEventHandler OlkTimeZoneControlEvents_Event.KeyUp
        {
            add { add_KeyUp(value); }
            remove { remove_KeyUp(value); }
        }
        event OlkTimeZoneControlEvents_ChangeEventHandler OlkTimeZoneControlEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }
        event OlkTimeZoneControlEvents_DropButtonClickEventHandler OlkTimeZoneControlEvents_Event.DropButtonClick
        {
            add { add_DropButtonClick(value); }
            remove { remove_DropButtonClick(value); }
        }
        event OlkTimeZoneControlEvents_AfterUpdateEventHandler OlkTimeZoneControlEvents_Event.AfterUpdate
        {
            add { add_AfterUpdate(value); }
            remove { remove_AfterUpdate(value); }
        }
        event OlkTimeZoneControlEvents_BeforeUpdateEventHandler OlkTimeZoneControlEvents_Event.BeforeUpdate
        {
            add { add_BeforeUpdate(value); }
            remove { remove_BeforeUpdate(value); }
        }

        /// <summary>
        /// Release for the time zone control provider; both fields are null once it returns.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OutlookBarGroupsEvents_EventProvider
    {
        /// <summary>
        /// GroupAdd and BeforeGroupAdd are separate events with separate add_ methods;
        /// BeforeGroupRemove has no after-remove partner in this provider.
        /// </summary>
        event OutlookBarGroupsEvents_GroupAddEventHandler OutlookBarGroupsEvents_Event.GroupAdd
        {
            add { add_GroupAdd(value); }
            remove { remove_GroupAdd(value); }
        }
        event OutlookBarGroupsEvents_BeforeGroupAddEventHandler OutlookBarGroupsEvents_Event.BeforeGroupAdd
        {
            add { add_BeforeGroupAdd(value); }
            remove { remove_BeforeGroupAdd(value); }
        }
        event OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler OutlookBarGroupsEvents_Event.BeforeGroupRemove
        {
            add { add_BeforeGroupRemove(value); }
            remove { remove_BeforeGroupRemove(value); }
        }

        /// <summary>
        /// Release for the bar groups provider; a second call returns at the null check.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OutlookBarPaneEvents_EventProvider
    {
        /// <summary>
        /// Both events are Before... events, each forwarded to its own add_/remove_ pair.
        /// </summary>
        event OutlookBarPaneEvents_BeforeNavigateEventHandler OutlookBarPaneEvents_Event.BeforeNavigate
        {
            add { add_BeforeNavigate(value); }
            remove { remove_BeforeNavigate(value); }
        }
        event OutlookBarPaneEvents_BeforeGroupSwitchEventHandler OutlookBarPaneEvents_Event.BeforeGroupSwitch
        {
            add { add_BeforeGroupSwitch(value); }
            remove { remove_BeforeGroupSwitch(value); }
        }

        /// <summary>
        /// Release for the bar pane provider, under the lock on this provider.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class OutlookBarShortcutsEvents_EventProvider
    {
        /// <summary>
        /// Release for the bar shortcuts provider; its fields go to null before any COM call.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class ReminderCollectionEvents_EventProvider
    {
        /// <summary>
        /// Six events, from BeforeReminderShow to Snooze, each a separate subscription.
        /// </summary>
        event ReminderCollectionEvents_BeforeReminderShowEventHandler ReminderCollectionEvents_Event.BeforeReminderShow
        {
            add { add_BeforeReminderShow(value); }
            remove { remove_BeforeReminderShow(value); }
        }
        event ReminderCollectionEvents_ReminderAddEventHandler ReminderCollectionEvents_Event.ReminderAdd
        {
            add { add_ReminderAdd(value); }
            remove { remove_ReminderAdd(value); }
        }
        event ReminderCollectionEvents_ReminderChangeEventHandler ReminderCollectionEvents_Event.ReminderChange
        {
            add { add_ReminderChange(value); }
            remove { remove_ReminderChange(value); }
        }
        event ReminderCollectionEvents_ReminderFireEventHandler ReminderCollectionEvents_Event.ReminderFire
        {
            add { add_ReminderFire(value); }
            remove { remove_ReminderFire(value); }
        }
        event ReminderCollectionEvents_ReminderRemoveEventHandler ReminderCollectionEvents_Event.ReminderRemove
        {
            add { add_ReminderRemove(value); }
            remove { remove_ReminderRemove(value); }
        }
        event ReminderCollectionEvents_SnoozeEventHandler ReminderCollectionEvents_Event.Snooze
        {
            add { add_Snooze(value); }
            remove { remove_Snooze(value); }
        }

        /// <summary>
        /// Unadvises the sinks behind the six reminder events, then releases the connection point.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class ResultsEvents_EventProvider
    {
        /// <summary>
        /// ItemAdd, ItemChange and ItemRemove, the same names as the items provider but on
        /// ResultsEvents_Event.
        /// </summary>
        event ResultsEvents_ItemAddEventHandler ResultsEvents_Event.ItemAdd
        {
            add { add_ItemAdd(value); }
            remove { remove_ItemAdd(value); }
        }
        event ResultsEvents_ItemChangeEventHandler ResultsEvents_Event.ItemChange
        {
            add { add_ItemChange(value); }
            remove { remove_ItemChange(value); }
        }
        event ResultsEvents_ItemRemoveEventHandler ResultsEvents_Event.ItemRemove
        {
            add { add_ItemRemove(value); }
            remove { remove_ItemRemove(value); }
        }
    }

    internal sealed partial class StoresEvents_12_EventProvider
    {
        /// <summary>
        /// BeforeStoreRemove and StoreAdd, each forwarded to its own add_/remove_ pair.
        /// </summary>
        event StoresEvents_12_BeforeStoreRemoveEventHandler StoresEvents_12_Event.BeforeStoreRemove
        {
            add { add_BeforeStoreRemove(value); }
            remove { remove_BeforeStoreRemove(value); }
        }
        event StoresEvents_12_StoreAddEventHandler StoresEvents_12_Event.StoreAdd
        {
            add { add_StoreAdd(value); }
            remove { remove_StoreAdd(value); }
        }

        /// <summary>
        /// Release for the stores provider; a second call finds null fields and does nothing more.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class SyncObjectEvents_EventProvider
    {
        /// <summary>
        /// SyncStart, Progress, OnError and SyncEnd are forwarded separately, so subscribing to one
        /// adds no handler to the others.
        /// </summary>
        event SyncObjectEvents_SyncStartEventHandler SyncObjectEvents_Event.SyncStart
        {
            add { add_SyncStart(value); }
            remove { remove_SyncStart(value); }
        }
        event SyncObjectEvents_ProgressEventHandler SyncObjectEvents_Event.Progress
        {
            add { add_Progress(value); }
            remove { remove_Progress(value); }
        }
        event SyncObjectEvents_OnErrorEventHandler SyncObjectEvents_Event.OnError
        {
            add { add_OnError(value); }
            remove { remove_OnError(value); }
        }
        event SyncObjectEvents_SyncEndEventHandler SyncObjectEvents_Event.SyncEnd
        {
            add { add_SyncEnd(value); }
            remove { remove_SyncEnd(value); }
        }
    }

    internal sealed partial class _DRecipientControlEvents_EventProvider
    {
        /// <summary>
        /// Release for the recipient control provider, through the shared helper like every other
        /// provider.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class _ViewsEvents_EventProvider
    {
        /// <summary>
        /// ViewAdd and ViewRemove, each forwarded to the add_/remove_ method of the same name.
        /// </summary>
        event _ViewsEvents_ViewAddEventHandler _ViewsEvents_Event.ViewAdd
        {
            add { add_ViewAdd(value); }
            remove { remove_ViewAdd(value); }
        }
        event _ViewsEvents_ViewRemoveEventHandler _ViewsEvents_Event.ViewRemove
        {
            add { add_ViewRemove(value); }
            remove { remove_ViewRemove(value); }
        }

        /// <summary>
        /// Release for the views provider; afterwards its connection point and sink list are null,
        /// so the next add starts from no connection.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }
}
