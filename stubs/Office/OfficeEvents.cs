// Declarations standing in for the event interfaces of Outlook / Office, which no package serves:
// for each one, its sink interface (the methods the host calls back), its delegates and its _Event
// interface (the events callers subscribe to). Written from the sink helpers and event providers of
// 018_MicrosoftOffice, which implement them.

namespace Microsoft.Office.Core
{
    // _CommandBarButtonEvents
    public interface _CommandBarButtonEvents
    {
        void Click(CommandBarButton param0, ref bool param1);
    }
    public delegate void _CommandBarButtonEvents_ClickEventHandler(CommandBarButton param0, ref bool param1);
    public interface _CommandBarButtonEvents_Event
    {
        event _CommandBarButtonEvents_ClickEventHandler Click;
    }

    // _CommandBarComboBoxEvents
    public interface _CommandBarComboBoxEvents
    {
        void Change(CommandBarComboBox ctrl);
    }
    public delegate void _CommandBarComboBoxEvents_ChangeEventHandler(CommandBarComboBox ctrl);
    public interface _CommandBarComboBoxEvents_Event
    {
        event _CommandBarComboBoxEvents_ChangeEventHandler Change;
    }

    // _CommandBarsEvents
    public interface _CommandBarsEvents
    {
        void OnUpdate();
    }
    public delegate void _CommandBarsEvents_OnUpdateEventHandler();
    public interface _CommandBarsEvents_Event
    {
        event _CommandBarsEvents_OnUpdateEventHandler OnUpdate;
    }

    // _CustomTaskPaneEvents
    public interface _CustomTaskPaneEvents
    {
        void VisibleStateChange(CustomTaskPane param0);
        void DockPositionStateChange(CustomTaskPane param0);
    }
    public delegate void _CustomTaskPaneEvents_VisibleStateChangeEventHandler(CustomTaskPane param0);
    public delegate void _CustomTaskPaneEvents_DockPositionStateChangeEventHandler(CustomTaskPane param0);
    public interface _CustomTaskPaneEvents_Event
    {
        event _CustomTaskPaneEvents_VisibleStateChangeEventHandler VisibleStateChange;
        event _CustomTaskPaneEvents_DockPositionStateChangeEventHandler DockPositionStateChange;
    }
}
