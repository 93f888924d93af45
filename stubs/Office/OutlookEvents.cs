// Declarations standing in for the event interfaces of Outlook / Office, which no package serves:
// for each one, its sink interface (the methods the host calls back), its delegates and its _Event
// interface (the events callers subscribe to). Written from the sink helpers and event providers of
// 018_MicrosoftOffice, which implement them.
using Microsoft.Office.Core;

namespace Microsoft.Office.Interop.Outlook
{
    // AccountSelectorEvents
    public interface AccountSelectorEvents
    {
        /// <summary>
        /// AccountSelectorEvents, like every sink interface in this stub, has no COM attributes
        /// such as ComImport, Guid, InterfaceType or DispId. In the Outlook interop assembly each
        /// sink is an IDispatch interface with a dispatch id on every method. Here it is a plain
        /// managed interface, so implementing it does not connect anything to a running Outlook.
        /// </summary>
        void SelectedAccountChange(Account param0);
    }
    public delegate void AccountSelectorEvents_SelectedAccountChangeEventHandler(Account param0);
    /// <summary>
    /// Like every _Event interface in this stub, this one has no ComEventInterface attribute tying
    /// it to its sink and to an event provider, as the interop assembly's _Event interfaces have.
    /// Adding a handler therefore hooks nothing up to Outlook; the class that implements the
    /// interface must raise the event itself.
    /// </summary>
    public interface AccountSelectorEvents_Event
    {
        event AccountSelectorEvents_SelectedAccountChangeEventHandler SelectedAccountChange;
    }

    // AccountsEvents
    public interface AccountsEvents
    {
        void AutoDiscoverComplete(Account param0);
    }
    public delegate void AccountsEvents_AutoDiscoverCompleteEventHandler(Account param0);
    public interface AccountsEvents_Event
    {
        event AccountsEvents_AutoDiscoverCompleteEventHandler AutoDiscoverComplete;
    }

    // ApplicationEvents
    public interface ApplicationEvents
    {
        /// <summary>
        /// Parameters in this stub are mostly named param0, param1 and so on. The interop assembly
        /// uses descriptive names such as Item and Cancel, so code that passes these arguments by
        /// name compiles against only one of the two, while positional calls behave alike.
        /// </summary>
        void ItemSend(object param0, ref bool param1);
        void NewMail();
        void Reminder(object param0);
        void OptionsPagesAdd(PropertyPages param0);
        void Startup();
        void Quit();
    }
    public delegate void ApplicationEvents_ItemSendEventHandler(object param0, ref bool param1);
    public delegate void ApplicationEvents_NewMailEventHandler();
    public delegate void ApplicationEvents_ReminderEventHandler(object param0);
    public delegate void ApplicationEvents_OptionsPagesAddEventHandler(PropertyPages param0);
    public delegate void ApplicationEvents_StartupEventHandler();
    public delegate void ApplicationEvents_QuitEventHandler();
    public interface ApplicationEvents_Event
    {
        event ApplicationEvents_ItemSendEventHandler ItemSend;
        event ApplicationEvents_NewMailEventHandler NewMail;
        event ApplicationEvents_ReminderEventHandler Reminder;
        event ApplicationEvents_OptionsPagesAddEventHandler OptionsPagesAdd;
        event ApplicationEvents_StartupEventHandler Startup;
        event ApplicationEvents_QuitEventHandler Quit;
    }

    // ApplicationEvents_10
    public interface ApplicationEvents_10
    {
        void ItemSend(object param0, ref bool param1);
        void NewMail();
        void Reminder(object param0);
        void OptionsPagesAdd(PropertyPages param0);
        void Startup();
        void Quit();
        void AdvancedSearchComplete(Search param0);
        void AdvancedSearchStopped(Search param0);
        void MAPILogonComplete();
    }
    public delegate void ApplicationEvents_10_ItemSendEventHandler(object param0, ref bool param1);
    public delegate void ApplicationEvents_10_NewMailEventHandler();
    public delegate void ApplicationEvents_10_ReminderEventHandler(object param0);
    public delegate void ApplicationEvents_10_OptionsPagesAddEventHandler(PropertyPages param0);
    public delegate void ApplicationEvents_10_StartupEventHandler();
    public delegate void ApplicationEvents_10_QuitEventHandler();
    public delegate void ApplicationEvents_10_AdvancedSearchCompleteEventHandler(Search param0);
    public delegate void ApplicationEvents_10_AdvancedSearchStoppedEventHandler(Search param0);
    public delegate void ApplicationEvents_10_MAPILogonCompleteEventHandler();
    public interface ApplicationEvents_10_Event
    {
        event ApplicationEvents_10_ItemSendEventHandler ItemSend;
        event ApplicationEvents_10_NewMailEventHandler NewMail;
        event ApplicationEvents_10_ReminderEventHandler Reminder;
        event ApplicationEvents_10_OptionsPagesAddEventHandler OptionsPagesAdd;
        event ApplicationEvents_10_StartupEventHandler Startup;
        event ApplicationEvents_10_QuitEventHandler Quit;
        event ApplicationEvents_10_AdvancedSearchCompleteEventHandler AdvancedSearchComplete;
        event ApplicationEvents_10_AdvancedSearchStoppedEventHandler AdvancedSearchStopped;
        event ApplicationEvents_10_MAPILogonCompleteEventHandler MAPILogonComplete;
    }

    // ApplicationEvents_11
    public interface ApplicationEvents_11
    {
        void ItemSend(object param0, ref bool param1);
        void NewMail();
        void Reminder(object param0);
        void OptionsPagesAdd(PropertyPages param0);
        void Startup();
        void Quit();
        void AdvancedSearchComplete(Search param0);
        void AdvancedSearchStopped(Search param0);
        void MAPILogonComplete();
        void NewMailEx(string param0);
        void AttachmentContextMenuDisplay(CommandBar param0, AttachmentSelection param1);
        void FolderContextMenuDisplay(CommandBar param0, MAPIFolder param1);
        void StoreContextMenuDisplay(CommandBar param0, Store param1);
        void ShortcutContextMenuDisplay(CommandBar param0, OutlookBarShortcut param1);
        void ViewContextMenuDisplay(CommandBar param0, View param1);
        void ItemContextMenuDisplay(CommandBar param0, Selection param1);
        void ContextMenuClose(OlContextMenu param0);
        void ItemLoad(object param0);
        void BeforeFolderSharingDialog(MAPIFolder param0, ref bool param1);
    }
    public delegate void ApplicationEvents_11_ItemSendEventHandler(object param0, ref bool param1);
    public delegate void ApplicationEvents_11_NewMailEventHandler();
    public delegate void ApplicationEvents_11_ReminderEventHandler(object param0);
    public delegate void ApplicationEvents_11_OptionsPagesAddEventHandler(PropertyPages param0);
    public delegate void ApplicationEvents_11_StartupEventHandler();
    public delegate void ApplicationEvents_11_QuitEventHandler();
    public delegate void ApplicationEvents_11_AdvancedSearchCompleteEventHandler(Search param0);
    public delegate void ApplicationEvents_11_AdvancedSearchStoppedEventHandler(Search param0);
    public delegate void ApplicationEvents_11_MAPILogonCompleteEventHandler();
    public delegate void ApplicationEvents_11_NewMailExEventHandler(string param0);
    public delegate void ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler(CommandBar param0, AttachmentSelection param1);
    public delegate void ApplicationEvents_11_FolderContextMenuDisplayEventHandler(CommandBar param0, MAPIFolder param1);
    public delegate void ApplicationEvents_11_StoreContextMenuDisplayEventHandler(CommandBar param0, Store param1);
    public delegate void ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler(CommandBar param0, OutlookBarShortcut param1);
    public delegate void ApplicationEvents_11_ViewContextMenuDisplayEventHandler(CommandBar param0, View param1);
    public delegate void ApplicationEvents_11_ItemContextMenuDisplayEventHandler(CommandBar param0, Selection param1);
    public delegate void ApplicationEvents_11_ContextMenuCloseEventHandler(OlContextMenu param0);
    public delegate void ApplicationEvents_11_ItemLoadEventHandler(object param0);
    public delegate void ApplicationEvents_11_BeforeFolderSharingDialogEventHandler(MAPIFolder param0, ref bool param1);
    public interface ApplicationEvents_11_Event
    {
        event ApplicationEvents_11_ItemSendEventHandler ItemSend;
        event ApplicationEvents_11_NewMailEventHandler NewMail;
        event ApplicationEvents_11_ReminderEventHandler Reminder;
        event ApplicationEvents_11_OptionsPagesAddEventHandler OptionsPagesAdd;
        event ApplicationEvents_11_StartupEventHandler Startup;
        event ApplicationEvents_11_QuitEventHandler Quit;
        event ApplicationEvents_11_AdvancedSearchCompleteEventHandler AdvancedSearchComplete;
        event ApplicationEvents_11_AdvancedSearchStoppedEventHandler AdvancedSearchStopped;
        event ApplicationEvents_11_MAPILogonCompleteEventHandler MAPILogonComplete;
        event ApplicationEvents_11_NewMailExEventHandler NewMailEx;
        event ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler AttachmentContextMenuDisplay;
        event ApplicationEvents_11_FolderContextMenuDisplayEventHandler FolderContextMenuDisplay;
        event ApplicationEvents_11_StoreContextMenuDisplayEventHandler StoreContextMenuDisplay;
        event ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler ShortcutContextMenuDisplay;
        event ApplicationEvents_11_ViewContextMenuDisplayEventHandler ViewContextMenuDisplay;
        event ApplicationEvents_11_ItemContextMenuDisplayEventHandler ItemContextMenuDisplay;
        event ApplicationEvents_11_ContextMenuCloseEventHandler ContextMenuClose;
        event ApplicationEvents_11_ItemLoadEventHandler ItemLoad;
        event ApplicationEvents_11_BeforeFolderSharingDialogEventHandler BeforeFolderSharingDialog;
    }

    // ExplorerEvents
    public interface ExplorerEvents
    {
        void Activate();
        void FolderSwitch();
        void BeforeFolderSwitch(object param0, ref bool param1);
        void ViewSwitch();
        void BeforeViewSwitch(object param0, ref bool param1);
        void Deactivate();
        void SelectionChange();
        void Close();
    }
    public delegate void ExplorerEvents_ActivateEventHandler();
    public delegate void ExplorerEvents_FolderSwitchEventHandler();
    public delegate void ExplorerEvents_BeforeFolderSwitchEventHandler(object param0, ref bool param1);
    public delegate void ExplorerEvents_ViewSwitchEventHandler();
    public delegate void ExplorerEvents_BeforeViewSwitchEventHandler(object param0, ref bool param1);
    public delegate void ExplorerEvents_DeactivateEventHandler();
    public delegate void ExplorerEvents_SelectionChangeEventHandler();
    public delegate void ExplorerEvents_CloseEventHandler();
    public interface ExplorerEvents_Event
    {
        event ExplorerEvents_ActivateEventHandler Activate;
        event ExplorerEvents_FolderSwitchEventHandler FolderSwitch;
        event ExplorerEvents_BeforeFolderSwitchEventHandler BeforeFolderSwitch;
        event ExplorerEvents_ViewSwitchEventHandler ViewSwitch;
        event ExplorerEvents_BeforeViewSwitchEventHandler BeforeViewSwitch;
        event ExplorerEvents_DeactivateEventHandler Deactivate;
        event ExplorerEvents_SelectionChangeEventHandler SelectionChange;
        event ExplorerEvents_CloseEventHandler Close;
    }

    // ExplorerEvents_10
    public interface ExplorerEvents_10
    {
        void Activate();
        void FolderSwitch();
        void BeforeFolderSwitch(object param0, ref bool param1);
        void ViewSwitch();
        void BeforeViewSwitch(object param0, ref bool param1);
        void Deactivate();
        void SelectionChange();
        void Close();
        void BeforeMaximize(ref bool param0);
        void BeforeMinimize(ref bool param0);
        void BeforeMove(ref bool param0);
        void BeforeSize(ref bool param0);
        void BeforeItemCopy(ref bool param0);
        void BeforeItemCut(ref bool param0);
        void BeforeItemPaste(ref object param0, MAPIFolder param1, ref bool param2);
        void AttachmentSelectionChange();
    }
    /// <summary>
    /// The stub declares the ExplorerEvents_10 delegates but no ExplorerEvents_10_Event interface.
    /// The interop assembly declares that interface, and its Explorer type exposes these events
    /// through it. Code that names ExplorerEvents_10_Event, for example to cast an Explorer and
    /// subscribe, will not compile against this stub.
    /// </summary>
    public delegate void ExplorerEvents_10_ActivateEventHandler();
    public delegate void ExplorerEvents_10_FolderSwitchEventHandler();
    public delegate void ExplorerEvents_10_BeforeFolderSwitchEventHandler(object param0, ref bool param1);
    public delegate void ExplorerEvents_10_ViewSwitchEventHandler();
    public delegate void ExplorerEvents_10_BeforeViewSwitchEventHandler(object param0, ref bool param1);
    public delegate void ExplorerEvents_10_DeactivateEventHandler();
    public delegate void ExplorerEvents_10_SelectionChangeEventHandler();
    public delegate void ExplorerEvents_10_CloseEventHandler();
    public delegate void ExplorerEvents_10_BeforeMaximizeEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeMinimizeEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeMoveEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeSizeEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeItemCopyEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeItemCutEventHandler(ref bool param0);
    public delegate void ExplorerEvents_10_BeforeItemPasteEventHandler(ref object param0, MAPIFolder param1, ref bool param2);
    public delegate void ExplorerEvents_10_AttachmentSelectionChangeEventHandler();

    // ExplorersEvents
    public interface ExplorersEvents
    {
        void NewExplorer(Explorer explorer);
    }
    public delegate void ExplorersEvents_NewExplorerEventHandler(Explorer explorer);
    public interface ExplorersEvents_Event
    {
        event ExplorersEvents_NewExplorerEventHandler NewExplorer;
    }

    // FoldersEvents
    public interface FoldersEvents
    {
        void FolderAdd(MAPIFolder param0);
        void FolderChange(MAPIFolder param0);
        void FolderRemove();
    }
    public delegate void FoldersEvents_FolderAddEventHandler(MAPIFolder param0);
    public delegate void FoldersEvents_FolderChangeEventHandler(MAPIFolder param0);
    public delegate void FoldersEvents_FolderRemoveEventHandler();
    public interface FoldersEvents_Event
    {
        event FoldersEvents_FolderAddEventHandler FolderAdd;
        event FoldersEvents_FolderChangeEventHandler FolderChange;
        event FoldersEvents_FolderRemoveEventHandler FolderRemove;
    }

    // FormRegionEvents
    public interface FormRegionEvents
    {
        void Expanded(bool param0);
        void Close();
    }
    public delegate void FormRegionEvents_ExpandedEventHandler(bool param0);
    public delegate void FormRegionEvents_CloseEventHandler();
    public interface FormRegionEvents_Event
    {
        event FormRegionEvents_ExpandedEventHandler Expanded;
        event FormRegionEvents_CloseEventHandler Close;
    }

    // InspectorEvents
    public interface InspectorEvents
    {
        void Activate();
        void Deactivate();
        void Close();
    }
    public delegate void InspectorEvents_ActivateEventHandler();
    public delegate void InspectorEvents_DeactivateEventHandler();
    public delegate void InspectorEvents_CloseEventHandler();
    public interface InspectorEvents_Event
    {
        event InspectorEvents_ActivateEventHandler Activate;
        event InspectorEvents_DeactivateEventHandler Deactivate;
        event InspectorEvents_CloseEventHandler Close;
    }

    // InspectorEvents_10
    public interface InspectorEvents_10
    {
        void Activate();
        void Deactivate();
        void Close();
        void BeforeMaximize(ref bool param0);
        void BeforeMinimize(ref bool param0);
        void BeforeMove(ref bool param0);
        void BeforeSize(ref bool param0);
        void PageChange(ref string param0);
        void AttachmentSelectionChange();
    }
    public delegate void InspectorEvents_10_ActivateEventHandler();
    public delegate void InspectorEvents_10_DeactivateEventHandler();
    public delegate void InspectorEvents_10_CloseEventHandler();
    public delegate void InspectorEvents_10_BeforeMaximizeEventHandler(ref bool param0);
    public delegate void InspectorEvents_10_BeforeMinimizeEventHandler(ref bool param0);
    public delegate void InspectorEvents_10_BeforeMoveEventHandler(ref bool param0);
    public delegate void InspectorEvents_10_BeforeSizeEventHandler(ref bool param0);
    public delegate void InspectorEvents_10_PageChangeEventHandler(ref string param0);
    public delegate void InspectorEvents_10_AttachmentSelectionChangeEventHandler();
    public interface InspectorEvents_10_Event
    {
        event InspectorEvents_10_ActivateEventHandler Activate;
        event InspectorEvents_10_DeactivateEventHandler Deactivate;
        event InspectorEvents_10_CloseEventHandler Close;
        event InspectorEvents_10_BeforeMaximizeEventHandler BeforeMaximize;
        event InspectorEvents_10_BeforeMinimizeEventHandler BeforeMinimize;
        event InspectorEvents_10_BeforeMoveEventHandler BeforeMove;
        event InspectorEvents_10_BeforeSizeEventHandler BeforeSize;
        event InspectorEvents_10_PageChangeEventHandler PageChange;
        event InspectorEvents_10_AttachmentSelectionChangeEventHandler AttachmentSelectionChange;
    }

    // InspectorsEvents
    public interface InspectorsEvents
    {
        void NewInspector(Inspector inspector);
    }
    public delegate void InspectorsEvents_NewInspectorEventHandler(Inspector inspector);
    public interface InspectorsEvents_Event
    {
        event InspectorsEvents_NewInspectorEventHandler NewInspector;
    }

    // ItemEvents
    public interface ItemEvents
    {
        void Open(ref bool param0);
        void CustomAction(object param0, object param1, ref bool param2);
        void CustomPropertyChange(string param0);
        void Forward(object param0, ref bool param1);
        void Close(ref bool param0);
        void PropertyChange(string param0);
        void Read();
        void Reply(object param0, ref bool param1);
        void ReplyAll(object param0, ref bool param1);
        void Send(ref bool param0);
        void Write(ref bool param0);
        void BeforeCheckNames(ref bool param0);
        void AttachmentAdd(Attachment param0);
        void AttachmentRead(Attachment param0);
        void BeforeAttachmentSave(Attachment param0, ref bool param1);
    }
    /// <summary>
    /// No ItemEvents_Event interface follows these delegates, unlike the interop assembly, which
    /// declares one for the ItemEvents sink. Subscriptions written against that interface name will
    /// not compile here; only ItemEvents_10_Event is available for item events.
    /// </summary>
    public delegate void ItemEvents_OpenEventHandler(ref bool param0);
    public delegate void ItemEvents_CustomActionEventHandler(object param0, object param1, ref bool param2);
    public delegate void ItemEvents_CustomPropertyChangeEventHandler(string param0);
    public delegate void ItemEvents_ForwardEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_CloseEventHandler(ref bool param0);
    public delegate void ItemEvents_PropertyChangeEventHandler(string param0);
    public delegate void ItemEvents_ReadEventHandler();
    public delegate void ItemEvents_ReplyEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_ReplyAllEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_SendEventHandler(ref bool param0);
    public delegate void ItemEvents_WriteEventHandler(ref bool param0);
    public delegate void ItemEvents_BeforeCheckNamesEventHandler(ref bool param0);
    public delegate void ItemEvents_AttachmentAddEventHandler(Attachment param0);
    public delegate void ItemEvents_AttachmentReadEventHandler(Attachment param0);
    public delegate void ItemEvents_BeforeAttachmentSaveEventHandler(Attachment param0, ref bool param1);

    // ItemEvents_10
    public interface ItemEvents_10
    {
        void Open(ref bool param0);
        void CustomAction(object param0, object param1, ref bool param2);
        void CustomPropertyChange(string param0);
        void Forward(object param0, ref bool param1);
        void Close(ref bool param0);
        void PropertyChange(string param0);
        void Read();
        void Reply(object param0, ref bool param1);
        void ReplyAll(object param0, ref bool param1);
        void Send(ref bool param0);
        void Write(ref bool param0);
        void BeforeCheckNames(ref bool param0);
        void AttachmentAdd(Attachment param0);
        void AttachmentRead(Attachment param0);
        void BeforeAttachmentSave(Attachment param0, ref bool param1);
        void BeforeDelete(object param0, ref bool param1);
        void AttachmentRemove(Attachment param0);
        void BeforeAttachmentAdd(Attachment param0, ref bool param1);
        void BeforeAttachmentPreview(Attachment param0, ref bool param1);
        void BeforeAttachmentRead(Attachment param0, ref bool param1);
        void BeforeAttachmentWriteToTempFile(Attachment param0, ref bool param1);
        void Unload();
        void BeforeAutoSave(ref bool param0);
        void BeforeRead();
        void AfterWrite();
    }
    public delegate void ItemEvents_10_OpenEventHandler(ref bool param0);
    public delegate void ItemEvents_10_CustomActionEventHandler(object param0, object param1, ref bool param2);
    public delegate void ItemEvents_10_CustomPropertyChangeEventHandler(string param0);
    public delegate void ItemEvents_10_ForwardEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_10_CloseEventHandler(ref bool param0);
    public delegate void ItemEvents_10_PropertyChangeEventHandler(string param0);
    public delegate void ItemEvents_10_ReadEventHandler();
    public delegate void ItemEvents_10_ReplyEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_10_ReplyAllEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_10_SendEventHandler(ref bool param0);
    public delegate void ItemEvents_10_WriteEventHandler(ref bool param0);
    public delegate void ItemEvents_10_BeforeCheckNamesEventHandler(ref bool param0);
    public delegate void ItemEvents_10_AttachmentAddEventHandler(Attachment param0);
    public delegate void ItemEvents_10_AttachmentReadEventHandler(Attachment param0);
    public delegate void ItemEvents_10_BeforeAttachmentSaveEventHandler(Attachment param0, ref bool param1);
    public delegate void ItemEvents_10_BeforeDeleteEventHandler(object param0, ref bool param1);
    public delegate void ItemEvents_10_AttachmentRemoveEventHandler(Attachment param0);
    public delegate void ItemEvents_10_BeforeAttachmentAddEventHandler(Attachment param0, ref bool param1);
    public delegate void ItemEvents_10_BeforeAttachmentPreviewEventHandler(Attachment param0, ref bool param1);
    public delegate void ItemEvents_10_BeforeAttachmentReadEventHandler(Attachment param0, ref bool param1);
    public delegate void ItemEvents_10_BeforeAttachmentWriteToTempFileEventHandler(Attachment param0, ref bool param1);
    public delegate void ItemEvents_10_UnloadEventHandler();
    public delegate void ItemEvents_10_BeforeAutoSaveEventHandler(ref bool param0);
    public delegate void ItemEvents_10_BeforeReadEventHandler();
    public delegate void ItemEvents_10_AfterWriteEventHandler();
    public interface ItemEvents_10_Event
    {
        event ItemEvents_10_OpenEventHandler Open;
        event ItemEvents_10_CustomActionEventHandler CustomAction;
        event ItemEvents_10_CustomPropertyChangeEventHandler CustomPropertyChange;
        event ItemEvents_10_ForwardEventHandler Forward;
        event ItemEvents_10_CloseEventHandler Close;
        event ItemEvents_10_PropertyChangeEventHandler PropertyChange;
        event ItemEvents_10_ReadEventHandler Read;
        event ItemEvents_10_ReplyEventHandler Reply;
        event ItemEvents_10_ReplyAllEventHandler ReplyAll;
        event ItemEvents_10_SendEventHandler Send;
        event ItemEvents_10_WriteEventHandler Write;
        event ItemEvents_10_BeforeCheckNamesEventHandler BeforeCheckNames;
        event ItemEvents_10_AttachmentAddEventHandler AttachmentAdd;
        event ItemEvents_10_AttachmentReadEventHandler AttachmentRead;
        event ItemEvents_10_BeforeAttachmentSaveEventHandler BeforeAttachmentSave;
        event ItemEvents_10_BeforeDeleteEventHandler BeforeDelete;
        event ItemEvents_10_AttachmentRemoveEventHandler AttachmentRemove;
        event ItemEvents_10_BeforeAttachmentAddEventHandler BeforeAttachmentAdd;
        event ItemEvents_10_BeforeAttachmentPreviewEventHandler BeforeAttachmentPreview;
        event ItemEvents_10_BeforeAttachmentReadEventHandler BeforeAttachmentRead;
        event ItemEvents_10_BeforeAttachmentWriteToTempFileEventHandler BeforeAttachmentWriteToTempFile;
        event ItemEvents_10_UnloadEventHandler Unload;
        event ItemEvents_10_BeforeAutoSaveEventHandler BeforeAutoSave;
        event ItemEvents_10_BeforeReadEventHandler BeforeRead;
        event ItemEvents_10_AfterWriteEventHandler AfterWrite;
    }

    // ItemsEvents
    public interface ItemsEvents
    {
        void ItemAdd(object item);
        void ItemChange(object item);
        void ItemRemove();
    }
    public delegate void ItemsEvents_ItemAddEventHandler(object item);
    public delegate void ItemsEvents_ItemChangeEventHandler(object item);
    public delegate void ItemsEvents_ItemRemoveEventHandler();
    public interface ItemsEvents_Event
    {
        event ItemsEvents_ItemAddEventHandler ItemAdd;
        event ItemsEvents_ItemChangeEventHandler ItemChange;
        event ItemsEvents_ItemRemoveEventHandler ItemRemove;
    }

    // MAPIFolderEvents_12
    public interface MAPIFolderEvents_12
    {
        void BeforeFolderMove(MAPIFolder moveTo, ref bool cancel);
        void BeforeItemMove(object item, MAPIFolder moveTo, ref bool cancel);
    }
    public delegate void MAPIFolderEvents_12_BeforeFolderMoveEventHandler(MAPIFolder moveTo, ref bool cancel);
    public delegate void MAPIFolderEvents_12_BeforeItemMoveEventHandler(object item, MAPIFolder moveTo, ref bool cancel);
    public interface MAPIFolderEvents_12_Event
    {
        event MAPIFolderEvents_12_BeforeFolderMoveEventHandler BeforeFolderMove;
        event MAPIFolderEvents_12_BeforeItemMoveEventHandler BeforeItemMove;
    }

    // NameSpaceEvents
    public interface NameSpaceEvents
    {
        void OptionsPagesAdd(PropertyPages param0, MAPIFolder param1);
        void AutoDiscoverComplete();
    }
    public delegate void NameSpaceEvents_OptionsPagesAddEventHandler(PropertyPages param0, MAPIFolder param1);
    public delegate void NameSpaceEvents_AutoDiscoverCompleteEventHandler();
    public interface NameSpaceEvents_Event
    {
        event NameSpaceEvents_OptionsPagesAddEventHandler OptionsPagesAdd;
        event NameSpaceEvents_AutoDiscoverCompleteEventHandler AutoDiscoverComplete;
    }

    // NavigationGroupsEvents_12
    public interface NavigationGroupsEvents_12
    {
        void SelectedChange(NavigationFolder aNavigationFolder);
        void NavigationFolderAdd(NavigationFolder aNavigationFolder);
        void NavigationFolderRemove();
    }
    /// <summary>
    /// These delegates have no NavigationGroupsEvents_12_Event interface here, although the interop
    /// assembly declares one with SelectedChange, NavigationFolderAdd and NavigationFolderRemove
    /// events. Code that subscribes to navigation group changes through that interface will not
    /// compile against this stub.
    /// </summary>
    public delegate void NavigationGroupsEvents_12_SelectedChangeEventHandler(NavigationFolder aNavigationFolder);
    public delegate void NavigationGroupsEvents_12_NavigationFolderAddEventHandler(NavigationFolder aNavigationFolder);
    public delegate void NavigationGroupsEvents_12_NavigationFolderRemoveEventHandler();

    // NavigationPaneEvents_12
    public interface NavigationPaneEvents_12
    {
        void ModuleSwitch(NavigationModule param0);
    }
    public delegate void NavigationPaneEvents_12_ModuleSwitchEventHandler(NavigationModule param0);
    public interface NavigationPaneEvents_12_Event
    {
        event NavigationPaneEvents_12_ModuleSwitchEventHandler ModuleSwitch;
    }

    // OlkBusinessCardControlEvents
    public interface OlkBusinessCardControlEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    }
    public delegate void OlkBusinessCardControlEvents_ClickEventHandler();
    public delegate void OlkBusinessCardControlEvents_DoubleClickEventHandler();
    public delegate void OlkBusinessCardControlEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkBusinessCardControlEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkBusinessCardControlEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public interface OlkBusinessCardControlEvents_Event
    {
        event OlkBusinessCardControlEvents_ClickEventHandler Click;
        event OlkBusinessCardControlEvents_DoubleClickEventHandler DoubleClick;
        event OlkBusinessCardControlEvents_MouseDownEventHandler MouseDown;
        event OlkBusinessCardControlEvents_MouseMoveEventHandler MouseMove;
        event OlkBusinessCardControlEvents_MouseUpEventHandler MouseUp;
    }

    // OlkCategoryEvents
    public interface OlkCategoryEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void Enter();
        void Exit(ref bool Cancel);
        void KeyDown(ref int KeyCode, OlShiftState Shift);
        void KeyPress(ref int KeyCode);
        void KeyUp(ref int KeyCode, OlShiftState Shift);
        void Change();
    }
    public delegate void OlkCategoryEvents_ClickEventHandler();
    public delegate void OlkCategoryEvents_DoubleClickEventHandler();
    public delegate void OlkCategoryEvents_MouseDownEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkCategoryEvents_MouseMoveEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkCategoryEvents_MouseUpEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkCategoryEvents_EnterEventHandler();
    public delegate void OlkCategoryEvents_ExitEventHandler(ref bool Cancel);
    public delegate void OlkCategoryEvents_KeyDownEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkCategoryEvents_KeyPressEventHandler(ref int KeyCode);
    public delegate void OlkCategoryEvents_KeyUpEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkCategoryEvents_ChangeEventHandler();
    public interface OlkCategoryEvents_Event
    {
        event OlkCategoryEvents_ClickEventHandler Click;
        event OlkCategoryEvents_DoubleClickEventHandler DoubleClick;
        event OlkCategoryEvents_MouseDownEventHandler MouseDown;
        event OlkCategoryEvents_MouseMoveEventHandler MouseMove;
        event OlkCategoryEvents_MouseUpEventHandler MouseUp;
        event OlkCategoryEvents_EnterEventHandler Enter;
        event OlkCategoryEvents_ExitEventHandler Exit;
        event OlkCategoryEvents_KeyDownEventHandler KeyDown;
        event OlkCategoryEvents_KeyPressEventHandler KeyPress;
        event OlkCategoryEvents_KeyUpEventHandler KeyUp;
        event OlkCategoryEvents_ChangeEventHandler Change;
    }

    // OlkCheckBoxEvents
    public interface OlkCheckBoxEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void Change();
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    public delegate void OlkCheckBoxEvents_ClickEventHandler();
    public delegate void OlkCheckBoxEvents_DoubleClickEventHandler();
    public delegate void OlkCheckBoxEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCheckBoxEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCheckBoxEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCheckBoxEvents_EnterEventHandler();
    public delegate void OlkCheckBoxEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkCheckBoxEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkCheckBoxEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkCheckBoxEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkCheckBoxEvents_ChangeEventHandler();
    public delegate void OlkCheckBoxEvents_AfterUpdateEventHandler();
    public delegate void OlkCheckBoxEvents_BeforeUpdateEventHandler(ref bool param0);
    public interface OlkCheckBoxEvents_Event
    {
        event OlkCheckBoxEvents_ClickEventHandler Click;
        event OlkCheckBoxEvents_DoubleClickEventHandler DoubleClick;
        event OlkCheckBoxEvents_MouseDownEventHandler MouseDown;
        event OlkCheckBoxEvents_MouseMoveEventHandler MouseMove;
        event OlkCheckBoxEvents_MouseUpEventHandler MouseUp;
        event OlkCheckBoxEvents_EnterEventHandler Enter;
        event OlkCheckBoxEvents_ExitEventHandler Exit;
        event OlkCheckBoxEvents_KeyDownEventHandler KeyDown;
        event OlkCheckBoxEvents_KeyPressEventHandler KeyPress;
        event OlkCheckBoxEvents_KeyUpEventHandler KeyUp;
        event OlkCheckBoxEvents_ChangeEventHandler Change;
        event OlkCheckBoxEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkCheckBoxEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkComboBoxEvents
    public interface OlkComboBoxEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void Change();
        void DropButtonClick();
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    /// <summary>
    /// The stub stops at the delegates for OlkComboBoxEvents and declares no
    /// OlkComboBoxEvents_Event interface, which the interop assembly does declare. Handlers for
    /// combo box events cannot be attached through that interface name against this stub.
    /// </summary>
    public delegate void OlkComboBoxEvents_ClickEventHandler();
    public delegate void OlkComboBoxEvents_DoubleClickEventHandler();
    public delegate void OlkComboBoxEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkComboBoxEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkComboBoxEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkComboBoxEvents_EnterEventHandler();
    public delegate void OlkComboBoxEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkComboBoxEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkComboBoxEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkComboBoxEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkComboBoxEvents_ChangeEventHandler();
    public delegate void OlkComboBoxEvents_DropButtonClickEventHandler();
    public delegate void OlkComboBoxEvents_AfterUpdateEventHandler();
    public delegate void OlkComboBoxEvents_BeforeUpdateEventHandler(ref bool param0);

    // OlkCommandButtonEvents
    public interface OlkCommandButtonEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    public delegate void OlkCommandButtonEvents_ClickEventHandler();
    public delegate void OlkCommandButtonEvents_DoubleClickEventHandler();
    public delegate void OlkCommandButtonEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCommandButtonEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCommandButtonEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkCommandButtonEvents_EnterEventHandler();
    public delegate void OlkCommandButtonEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkCommandButtonEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkCommandButtonEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkCommandButtonEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkCommandButtonEvents_AfterUpdateEventHandler();
    public delegate void OlkCommandButtonEvents_BeforeUpdateEventHandler(ref bool param0);
    public interface OlkCommandButtonEvents_Event
    {
        event OlkCommandButtonEvents_ClickEventHandler Click;
        event OlkCommandButtonEvents_DoubleClickEventHandler DoubleClick;
        event OlkCommandButtonEvents_MouseDownEventHandler MouseDown;
        event OlkCommandButtonEvents_MouseMoveEventHandler MouseMove;
        event OlkCommandButtonEvents_MouseUpEventHandler MouseUp;
        event OlkCommandButtonEvents_EnterEventHandler Enter;
        event OlkCommandButtonEvents_ExitEventHandler Exit;
        event OlkCommandButtonEvents_KeyDownEventHandler KeyDown;
        event OlkCommandButtonEvents_KeyPressEventHandler KeyPress;
        event OlkCommandButtonEvents_KeyUpEventHandler KeyUp;
        event OlkCommandButtonEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkCommandButtonEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkContactPhotoEvents
    public interface OlkContactPhotoEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void Enter();
        void Exit(ref bool Cancel);
        void KeyDown(ref int KeyCode, OlShiftState Shift);
        void KeyPress(ref int KeyAscii);
        void KeyUp(ref int KeyCode, OlShiftState Shift);
        void Change();
    }
    public delegate void OlkContactPhotoEvents_ClickEventHandler();
    public delegate void OlkContactPhotoEvents_DoubleClickEventHandler();
    public delegate void OlkContactPhotoEvents_MouseDownEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkContactPhotoEvents_MouseMoveEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkContactPhotoEvents_MouseUpEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkContactPhotoEvents_EnterEventHandler();
    public delegate void OlkContactPhotoEvents_ExitEventHandler(ref bool Cancel);
    public delegate void OlkContactPhotoEvents_KeyDownEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkContactPhotoEvents_KeyPressEventHandler(ref int KeyAscii);
    public delegate void OlkContactPhotoEvents_KeyUpEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkContactPhotoEvents_ChangeEventHandler();
    public interface OlkContactPhotoEvents_Event
    {
        event OlkContactPhotoEvents_ClickEventHandler Click;
        event OlkContactPhotoEvents_DoubleClickEventHandler DoubleClick;
        event OlkContactPhotoEvents_MouseDownEventHandler MouseDown;
        event OlkContactPhotoEvents_MouseMoveEventHandler MouseMove;
        event OlkContactPhotoEvents_MouseUpEventHandler MouseUp;
        event OlkContactPhotoEvents_EnterEventHandler Enter;
        event OlkContactPhotoEvents_ExitEventHandler Exit;
        event OlkContactPhotoEvents_KeyDownEventHandler KeyDown;
        event OlkContactPhotoEvents_KeyPressEventHandler KeyPress;
        event OlkContactPhotoEvents_KeyUpEventHandler KeyUp;
        event OlkContactPhotoEvents_ChangeEventHandler Change;
    }

    // OlkDateControlEvents
    public interface OlkDateControlEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void Change();
        void DropButtonClick();
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    public delegate void OlkDateControlEvents_ClickEventHandler();
    public delegate void OlkDateControlEvents_DoubleClickEventHandler();
    public delegate void OlkDateControlEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkDateControlEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkDateControlEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkDateControlEvents_EnterEventHandler();
    public delegate void OlkDateControlEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkDateControlEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkDateControlEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkDateControlEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkDateControlEvents_ChangeEventHandler();
    public delegate void OlkDateControlEvents_DropButtonClickEventHandler();
    public delegate void OlkDateControlEvents_AfterUpdateEventHandler();
    public delegate void OlkDateControlEvents_BeforeUpdateEventHandler(ref bool param0);
    public interface OlkDateControlEvents_Event
    {
        event OlkDateControlEvents_ClickEventHandler Click;
        event OlkDateControlEvents_DoubleClickEventHandler DoubleClick;
        event OlkDateControlEvents_MouseDownEventHandler MouseDown;
        event OlkDateControlEvents_MouseMoveEventHandler MouseMove;
        event OlkDateControlEvents_MouseUpEventHandler MouseUp;
        event OlkDateControlEvents_EnterEventHandler Enter;
        event OlkDateControlEvents_ExitEventHandler Exit;
        event OlkDateControlEvents_KeyDownEventHandler KeyDown;
        event OlkDateControlEvents_KeyPressEventHandler KeyPress;
        event OlkDateControlEvents_KeyUpEventHandler KeyUp;
        event OlkDateControlEvents_ChangeEventHandler Change;
        event OlkDateControlEvents_DropButtonClickEventHandler DropButtonClick;
        event OlkDateControlEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkDateControlEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkFrameHeaderEvents
    public interface OlkFrameHeaderEvents
    {
    }
    public interface OlkFrameHeaderEvents_Event
    {
    }

    // OlkInfoBarEvents
    public interface OlkInfoBarEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    }
    public delegate void OlkInfoBarEvents_ClickEventHandler();
    public delegate void OlkInfoBarEvents_DoubleClickEventHandler();
    public delegate void OlkInfoBarEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkInfoBarEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkInfoBarEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public interface OlkInfoBarEvents_Event
    {
        event OlkInfoBarEvents_ClickEventHandler Click;
        event OlkInfoBarEvents_DoubleClickEventHandler DoubleClick;
        event OlkInfoBarEvents_MouseDownEventHandler MouseDown;
        event OlkInfoBarEvents_MouseMoveEventHandler MouseMove;
        event OlkInfoBarEvents_MouseUpEventHandler MouseUp;
    }

    // OlkLabelEvents
    public interface OlkLabelEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    }
    public delegate void OlkLabelEvents_ClickEventHandler();
    public delegate void OlkLabelEvents_DoubleClickEventHandler();
    public delegate void OlkLabelEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkLabelEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkLabelEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public interface OlkLabelEvents_Event
    {
        event OlkLabelEvents_ClickEventHandler Click;
        event OlkLabelEvents_DoubleClickEventHandler DoubleClick;
        event OlkLabelEvents_MouseDownEventHandler MouseDown;
        event OlkLabelEvents_MouseMoveEventHandler MouseMove;
        event OlkLabelEvents_MouseUpEventHandler MouseUp;
    }

    // OlkListBoxEvents
    public interface OlkListBoxEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void Change();
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    public delegate void OlkListBoxEvents_ClickEventHandler();
    public delegate void OlkListBoxEvents_DoubleClickEventHandler();
    public delegate void OlkListBoxEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkListBoxEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkListBoxEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkListBoxEvents_EnterEventHandler();
    public delegate void OlkListBoxEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkListBoxEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkListBoxEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkListBoxEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkListBoxEvents_ChangeEventHandler();
    public delegate void OlkListBoxEvents_AfterUpdateEventHandler();
    public delegate void OlkListBoxEvents_BeforeUpdateEventHandler(ref bool param0);
    public interface OlkListBoxEvents_Event
    {
        event OlkListBoxEvents_ClickEventHandler Click;
        event OlkListBoxEvents_DoubleClickEventHandler DoubleClick;
        event OlkListBoxEvents_MouseDownEventHandler MouseDown;
        event OlkListBoxEvents_MouseMoveEventHandler MouseMove;
        event OlkListBoxEvents_MouseUpEventHandler MouseUp;
        event OlkListBoxEvents_EnterEventHandler Enter;
        event OlkListBoxEvents_ExitEventHandler Exit;
        event OlkListBoxEvents_KeyDownEventHandler KeyDown;
        event OlkListBoxEvents_KeyPressEventHandler KeyPress;
        event OlkListBoxEvents_KeyUpEventHandler KeyUp;
        event OlkListBoxEvents_ChangeEventHandler Change;
        event OlkListBoxEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkListBoxEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkOptionButtonEvents
    public interface OlkOptionButtonEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void Enter();
        void Exit(ref bool Cancel);
        void KeyDown(ref int KeyCode, OlShiftState Shift);
        void KeyPress(ref int KeyAscii);
        void KeyUp(ref int KeyCode, OlShiftState Shift);
        void Change();
        void AfterUpdate();
        void BeforeUpdate(ref bool Cancel);
    }
    public delegate void OlkOptionButtonEvents_ClickEventHandler();
    public delegate void OlkOptionButtonEvents_DoubleClickEventHandler();
    public delegate void OlkOptionButtonEvents_MouseDownEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkOptionButtonEvents_MouseMoveEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkOptionButtonEvents_MouseUpEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkOptionButtonEvents_EnterEventHandler();
    public delegate void OlkOptionButtonEvents_ExitEventHandler(ref bool Cancel);
    public delegate void OlkOptionButtonEvents_KeyDownEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkOptionButtonEvents_KeyPressEventHandler(ref int KeyAscii);
    public delegate void OlkOptionButtonEvents_KeyUpEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkOptionButtonEvents_ChangeEventHandler();
    public delegate void OlkOptionButtonEvents_AfterUpdateEventHandler();
    public delegate void OlkOptionButtonEvents_BeforeUpdateEventHandler(ref bool Cancel);
    public interface OlkOptionButtonEvents_Event
    {
        event OlkOptionButtonEvents_ClickEventHandler Click;
        event OlkOptionButtonEvents_DoubleClickEventHandler DoubleClick;
        event OlkOptionButtonEvents_MouseDownEventHandler MouseDown;
        event OlkOptionButtonEvents_MouseMoveEventHandler MouseMove;
        event OlkOptionButtonEvents_MouseUpEventHandler MouseUp;
        event OlkOptionButtonEvents_EnterEventHandler Enter;
        event OlkOptionButtonEvents_ExitEventHandler Exit;
        event OlkOptionButtonEvents_KeyDownEventHandler KeyDown;
        event OlkOptionButtonEvents_KeyPressEventHandler KeyPress;
        event OlkOptionButtonEvents_KeyUpEventHandler KeyUp;
        event OlkOptionButtonEvents_ChangeEventHandler Change;
        event OlkOptionButtonEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkOptionButtonEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkPageControlEvents
    public interface OlkPageControlEvents
    {
    }
    public interface OlkPageControlEvents_Event
    {
    }

    // OlkSenderPhotoEvents
    public interface OlkSenderPhotoEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Change();
    }
    public delegate void OlkSenderPhotoEvents_ClickEventHandler();
    public delegate void OlkSenderPhotoEvents_DoubleClickEventHandler();
    public delegate void OlkSenderPhotoEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkSenderPhotoEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkSenderPhotoEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkSenderPhotoEvents_ChangeEventHandler();
    public interface OlkSenderPhotoEvents_Event
    {
        event OlkSenderPhotoEvents_ClickEventHandler Click;
        event OlkSenderPhotoEvents_DoubleClickEventHandler DoubleClick;
        event OlkSenderPhotoEvents_MouseDownEventHandler MouseDown;
        event OlkSenderPhotoEvents_MouseMoveEventHandler MouseMove;
        event OlkSenderPhotoEvents_MouseUpEventHandler MouseUp;
        event OlkSenderPhotoEvents_ChangeEventHandler Change;
    }

    // OlkTextBoxEvents
    public interface OlkTextBoxEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void Enter();
        void Exit(ref bool cancel);
        void KeyDown(ref int KeyCode, OlShiftState Shift);
        void KeyPress(ref int KeyAscii);
        void KeyUp(ref int KeyCode, OlShiftState Shift);
        void Change();
        void AfterUpdate();
        void BeforeUpdate(ref bool cancel);
    }
    public delegate void OlkTextBoxEvents_ClickEventHandler();
    public delegate void OlkTextBoxEvents_DoubleClickEventHandler();
    public delegate void OlkTextBoxEvents_MouseDownEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTextBoxEvents_MouseMoveEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTextBoxEvents_MouseUpEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTextBoxEvents_EnterEventHandler();
    public delegate void OlkTextBoxEvents_ExitEventHandler(ref bool cancel);
    public delegate void OlkTextBoxEvents_KeyDownEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkTextBoxEvents_KeyPressEventHandler(ref int KeyAscii);
    public delegate void OlkTextBoxEvents_KeyUpEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkTextBoxEvents_ChangeEventHandler();
    public delegate void OlkTextBoxEvents_AfterUpdateEventHandler();
    public delegate void OlkTextBoxEvents_BeforeUpdateEventHandler(ref bool cancel);
    public interface OlkTextBoxEvents_Event
    {
        event OlkTextBoxEvents_ClickEventHandler Click;
        event OlkTextBoxEvents_DoubleClickEventHandler DoubleClick;
        event OlkTextBoxEvents_MouseDownEventHandler MouseDown;
        event OlkTextBoxEvents_MouseMoveEventHandler MouseMove;
        event OlkTextBoxEvents_MouseUpEventHandler MouseUp;
        event OlkTextBoxEvents_EnterEventHandler Enter;
        event OlkTextBoxEvents_ExitEventHandler Exit;
        event OlkTextBoxEvents_KeyDownEventHandler KeyDown;
        event OlkTextBoxEvents_KeyPressEventHandler KeyPress;
        event OlkTextBoxEvents_KeyUpEventHandler KeyUp;
        event OlkTextBoxEvents_ChangeEventHandler Change;
        event OlkTextBoxEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkTextBoxEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkTimeControlEvents
    public interface OlkTimeControlEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y);
        void Enter();
        void Exit(ref bool Cancel);
        void KeyDown(ref int KeyCode, OlShiftState Shift);
        void KeyPress(ref int KeyAscii);
        void KeyUp(ref int KeyCode, OlShiftState Shift);
        void Change();
        void DropButtonClick();
        void AfterUpdate();
        void BeforeUpdate(ref bool Cancel);
    }
    public delegate void OlkTimeControlEvents_ClickEventHandler();
    public delegate void OlkTimeControlEvents_DoubleClickEventHandler();
    public delegate void OlkTimeControlEvents_MouseDownEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTimeControlEvents_MouseMoveEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTimeControlEvents_MouseUpEventHandler(OlMouseButton Button, OlShiftState Shift, float X, float Y);
    public delegate void OlkTimeControlEvents_EnterEventHandler();
    public delegate void OlkTimeControlEvents_ExitEventHandler(ref bool Cancel);
    public delegate void OlkTimeControlEvents_KeyDownEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkTimeControlEvents_KeyPressEventHandler(ref int KeyAscii);
    public delegate void OlkTimeControlEvents_KeyUpEventHandler(ref int KeyCode, OlShiftState Shift);
    public delegate void OlkTimeControlEvents_ChangeEventHandler();
    public delegate void OlkTimeControlEvents_DropButtonClickEventHandler();
    public delegate void OlkTimeControlEvents_AfterUpdateEventHandler();
    public delegate void OlkTimeControlEvents_BeforeUpdateEventHandler(ref bool Cancel);
    public interface OlkTimeControlEvents_Event
    {
        event OlkTimeControlEvents_ClickEventHandler Click;
        event OlkTimeControlEvents_DoubleClickEventHandler DoubleClick;
        event OlkTimeControlEvents_MouseDownEventHandler MouseDown;
        event OlkTimeControlEvents_MouseMoveEventHandler MouseMove;
        event OlkTimeControlEvents_MouseUpEventHandler MouseUp;
        event OlkTimeControlEvents_EnterEventHandler Enter;
        event OlkTimeControlEvents_ExitEventHandler Exit;
        event OlkTimeControlEvents_KeyDownEventHandler KeyDown;
        event OlkTimeControlEvents_KeyPressEventHandler KeyPress;
        event OlkTimeControlEvents_KeyUpEventHandler KeyUp;
        event OlkTimeControlEvents_ChangeEventHandler Change;
        event OlkTimeControlEvents_DropButtonClickEventHandler DropButtonClick;
        event OlkTimeControlEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkTimeControlEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OlkTimeZoneControlEvents
    public interface OlkTimeZoneControlEvents
    {
        void Click();
        void DoubleClick();
        void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3);
        void Enter();
        void Exit(ref bool param0);
        void KeyDown(ref int param0, OlShiftState param1);
        void KeyPress(ref int param0);
        void KeyUp(ref int param0, OlShiftState param1);
        void Change();
        void DropButtonClick();
        void AfterUpdate();
        void BeforeUpdate(ref bool param0);
    }
    public delegate void OlkTimeZoneControlEvents_ClickEventHandler();
    public delegate void OlkTimeZoneControlEvents_DoubleClickEventHandler();
    public delegate void OlkTimeZoneControlEvents_MouseDownEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkTimeZoneControlEvents_MouseMoveEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkTimeZoneControlEvents_MouseUpEventHandler(OlMouseButton param0, OlShiftState param1, float param2, float param3);
    public delegate void OlkTimeZoneControlEvents_EnterEventHandler();
    public delegate void OlkTimeZoneControlEvents_ExitEventHandler(ref bool param0);
    public delegate void OlkTimeZoneControlEvents_KeyDownEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkTimeZoneControlEvents_KeyPressEventHandler(ref int param0);
    public delegate void OlkTimeZoneControlEvents_KeyUpEventHandler(ref int param0, OlShiftState param1);
    public delegate void OlkTimeZoneControlEvents_ChangeEventHandler();
    public delegate void OlkTimeZoneControlEvents_DropButtonClickEventHandler();
    public delegate void OlkTimeZoneControlEvents_AfterUpdateEventHandler();
    public delegate void OlkTimeZoneControlEvents_BeforeUpdateEventHandler(ref bool param0);
    public interface OlkTimeZoneControlEvents_Event
    {
        event OlkTimeZoneControlEvents_ClickEventHandler Click;
        event OlkTimeZoneControlEvents_DoubleClickEventHandler DoubleClick;
        event OlkTimeZoneControlEvents_MouseDownEventHandler MouseDown;
        event OlkTimeZoneControlEvents_MouseMoveEventHandler MouseMove;
        event OlkTimeZoneControlEvents_MouseUpEventHandler MouseUp;
        event OlkTimeZoneControlEvents_EnterEventHandler Enter;
        event OlkTimeZoneControlEvents_ExitEventHandler Exit;
        event OlkTimeZoneControlEvents_KeyDownEventHandler KeyDown;
        event OlkTimeZoneControlEvents_KeyPressEventHandler KeyPress;
        event OlkTimeZoneControlEvents_KeyUpEventHandler KeyUp;
        event OlkTimeZoneControlEvents_ChangeEventHandler Change;
        event OlkTimeZoneControlEvents_DropButtonClickEventHandler DropButtonClick;
        event OlkTimeZoneControlEvents_AfterUpdateEventHandler AfterUpdate;
        event OlkTimeZoneControlEvents_BeforeUpdateEventHandler BeforeUpdate;
    }

    // OutlookBarGroupsEvents
    public interface OutlookBarGroupsEvents
    {
        void GroupAdd(OutlookBarGroup param0);
        void BeforeGroupAdd(ref bool param0);
        void BeforeGroupRemove(OutlookBarGroup param0, ref bool param1);
    }
    public delegate void OutlookBarGroupsEvents_GroupAddEventHandler(OutlookBarGroup param0);
    public delegate void OutlookBarGroupsEvents_BeforeGroupAddEventHandler(ref bool param0);
    public delegate void OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler(OutlookBarGroup param0, ref bool param1);
    public interface OutlookBarGroupsEvents_Event
    {
        event OutlookBarGroupsEvents_GroupAddEventHandler GroupAdd;
        event OutlookBarGroupsEvents_BeforeGroupAddEventHandler BeforeGroupAdd;
        event OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler BeforeGroupRemove;
    }

    // OutlookBarPaneEvents
    public interface OutlookBarPaneEvents
    {
        void BeforeNavigate(OutlookBarShortcut param0, ref bool param1);
        void BeforeGroupSwitch(OutlookBarGroup param0, ref bool param1);
    }
    public delegate void OutlookBarPaneEvents_BeforeNavigateEventHandler(OutlookBarShortcut param0, ref bool param1);
    public delegate void OutlookBarPaneEvents_BeforeGroupSwitchEventHandler(OutlookBarGroup param0, ref bool param1);
    public interface OutlookBarPaneEvents_Event
    {
        event OutlookBarPaneEvents_BeforeNavigateEventHandler BeforeNavigate;
        event OutlookBarPaneEvents_BeforeGroupSwitchEventHandler BeforeGroupSwitch;
    }

    // OutlookBarShortcutsEvents
    public interface OutlookBarShortcutsEvents
    {
        void ShortcutAdd(OutlookBarShortcut Shortcut);
        void BeforeShortcutAdd(ref bool Cancel);
        void BeforeShortcutRemove(OutlookBarShortcut Shortcut, ref bool Cancel);
    }
    public delegate void OutlookBarShortcutsEvents_ShortcutAddEventHandler(OutlookBarShortcut Shortcut);
    public delegate void OutlookBarShortcutsEvents_BeforeShortcutAddEventHandler(ref bool Cancel);
    public delegate void OutlookBarShortcutsEvents_BeforeShortcutRemoveEventHandler(OutlookBarShortcut Shortcut, ref bool Cancel);
    public interface OutlookBarShortcutsEvents_Event
    {
        event OutlookBarShortcutsEvents_ShortcutAddEventHandler ShortcutAdd;
        event OutlookBarShortcutsEvents_BeforeShortcutAddEventHandler BeforeShortcutAdd;
        event OutlookBarShortcutsEvents_BeforeShortcutRemoveEventHandler BeforeShortcutRemove;
    }

    // ReminderCollectionEvents
    public interface ReminderCollectionEvents
    {
        void BeforeReminderShow(ref bool param0);
        void ReminderAdd(Reminder param0);
        void ReminderChange(Reminder param0);
        void ReminderFire(Reminder param0);
        void ReminderRemove();
        void Snooze(Reminder param0);
    }
    public delegate void ReminderCollectionEvents_BeforeReminderShowEventHandler(ref bool param0);
    public delegate void ReminderCollectionEvents_ReminderAddEventHandler(Reminder param0);
    public delegate void ReminderCollectionEvents_ReminderChangeEventHandler(Reminder param0);
    public delegate void ReminderCollectionEvents_ReminderFireEventHandler(Reminder param0);
    public delegate void ReminderCollectionEvents_ReminderRemoveEventHandler();
    public delegate void ReminderCollectionEvents_SnoozeEventHandler(Reminder param0);
    public interface ReminderCollectionEvents_Event
    {
        event ReminderCollectionEvents_BeforeReminderShowEventHandler BeforeReminderShow;
        event ReminderCollectionEvents_ReminderAddEventHandler ReminderAdd;
        event ReminderCollectionEvents_ReminderChangeEventHandler ReminderChange;
        event ReminderCollectionEvents_ReminderFireEventHandler ReminderFire;
        event ReminderCollectionEvents_ReminderRemoveEventHandler ReminderRemove;
        event ReminderCollectionEvents_SnoozeEventHandler Snooze;
    }

    // ResultsEvents
    public interface ResultsEvents
    {
        void ItemAdd(object Item);
        void ItemChange(object Item);
        void ItemRemove();
    }
    public delegate void ResultsEvents_ItemAddEventHandler(object Item);
    public delegate void ResultsEvents_ItemChangeEventHandler(object Item);
    public delegate void ResultsEvents_ItemRemoveEventHandler();
    public interface ResultsEvents_Event
    {
        event ResultsEvents_ItemAddEventHandler ItemAdd;
        event ResultsEvents_ItemChangeEventHandler ItemChange;
        event ResultsEvents_ItemRemoveEventHandler ItemRemove;
    }

    // StoresEvents_12
    public interface StoresEvents_12
    {
        void BeforeStoreRemove(Store param0, ref bool param1);
        void StoreAdd(Store param0);
    }
    public delegate void StoresEvents_12_BeforeStoreRemoveEventHandler(Store param0, ref bool param1);
    public delegate void StoresEvents_12_StoreAddEventHandler(Store param0);
    public interface StoresEvents_12_Event
    {
        event StoresEvents_12_BeforeStoreRemoveEventHandler BeforeStoreRemove;
        event StoresEvents_12_StoreAddEventHandler StoreAdd;
    }

    // SyncObjectEvents
    public interface SyncObjectEvents
    {
        void SyncStart();
        void Progress(OlSyncState status, string description, int synchronizedCount, int total);
        void OnError(int code, string description);
        void SyncEnd();
    }
    public delegate void SyncObjectEvents_SyncStartEventHandler();
    public delegate void SyncObjectEvents_ProgressEventHandler(OlSyncState status, string description, int synchronizedCount, int total);
    public delegate void SyncObjectEvents_OnErrorEventHandler(int code, string description);
    public delegate void SyncObjectEvents_SyncEndEventHandler();
    public interface SyncObjectEvents_Event
    {
        event SyncObjectEvents_SyncStartEventHandler SyncStart;
        event SyncObjectEvents_ProgressEventHandler Progress;
        event SyncObjectEvents_OnErrorEventHandler OnError;
        event SyncObjectEvents_SyncEndEventHandler SyncEnd;
    }

    // _DDocSiteControlEvents
    public interface _DDocSiteControlEvents
    {
    }
    public interface _DDocSiteControlEvents_Event
    {
    }

    // _DRecipientControlEvents
    public interface _DRecipientControlEvents
    {
    }
    public interface _DRecipientControlEvents_Event
    {
    }

    // _ViewsEvents
    public interface _ViewsEvents
    {
        void ViewAdd(View viewAdded);
        void ViewRemove(View viewRemoved);
    }
    public delegate void _ViewsEvents_ViewAddEventHandler(View viewAdded);
    public delegate void _ViewsEvents_ViewRemoveEventHandler(View viewRemoved);
    public interface _ViewsEvents_Event
    {
        event _ViewsEvents_ViewAddEventHandler ViewAdd;
        event _ViewsEvents_ViewRemoveEventHandler ViewRemove;
    }
}
