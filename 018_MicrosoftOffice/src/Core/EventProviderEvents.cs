// The other half of the partial event providers: the events of the _Event interface each one
// implements, over its add_/remove_ methods, and the release of its sinks that its Dispose calls.
#pragma warning disable 465
namespace Microsoft.Office.Core
{
    internal sealed partial class _CommandBarButtonEvents_EventProvider
    {
        /// <summary>
        /// The event is implemented explicitly, so a handler can be added only through a
        /// _CommandBarButtonEvents_Event reference. The delegate passes unchanged to add_Click, and
        /// removing it goes to remove_Click.
        /// </summary>
        event _CommandBarButtonEvents_ClickEventHandler _CommandBarButtonEvents_Event.Click
        {
            add { add_Click(value); }
            remove { remove_Click(value); }
        }

        /// <summary>
        /// Passes this provider's connection point and sink list by ref to the helper in the
        /// Outlook namespace, which nulls both. The helper is internal, so this call compiles only
        /// within the same assembly.
        /// </summary>
        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class _CommandBarComboBoxEvents_EventProvider
    {
        event _CommandBarComboBoxEvents_ChangeEventHandler _CommandBarComboBoxEvents_Event.Change
        {
            add { add_Change(value); }
            remove { remove_Change(value); }
        }

        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class _CommandBarsEvents_EventProvider
    {
        event _CommandBarsEvents_OnUpdateEventHandler _CommandBarsEvents_Event.OnUpdate
        {
            add { add_OnUpdate(value); }
            remove { remove_OnUpdate(value); }
        }

        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }

    internal sealed partial class _CustomTaskPaneEvents_EventProvider
    {
        /// <summary>
        /// Each of the two events has its own add_/remove_ pair, matching the two delegate fields
        /// of _CustomTaskPaneEvents_SinkHelper.
        /// </summary>
        event _CustomTaskPaneEvents_VisibleStateChangeEventHandler _CustomTaskPaneEvents_Event.VisibleStateChange
        {
            add { add_VisibleStateChange(value); }
            remove { remove_VisibleStateChange(value); }
        }
        event _CustomTaskPaneEvents_DockPositionStateChangeEventHandler _CustomTaskPaneEvents_Event.DockPositionStateChange
        {
            add { add_DockPositionStateChange(value); }
            remove { remove_DockPositionStateChange(value); }
        }

        void Finalize()
        {
            Microsoft.Office.Interop.Outlook.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
        }
    }
}
