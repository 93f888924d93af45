// Outlook stand-in: the application, its explorer and inspector windows and the MAPI namespace, as
// the add-in reaches them. Windows raise their events (NewExplorer, FolderSwitch, NewInspector,
// Close...) through 018's providers, when the stand-in's own windows open, switch and close.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using Microsoft.Office.Core;
using Microsoft.Office.Interop.Outlook;

namespace Tordezo.Stubs.Outlook
{
    /// <summary>
    /// Imitates the Outlook application, its namespace, explorers and inspectors over three folders
    /// stored as XML files. OpenExplorer and OpenInspector add a window to a list and raise
    /// NewExplorer or NewInspector, and the window's Close raises its events and removes it from
    /// the list.
    /// </summary>
    public sealed class OutlookApplication : Application, NameSpace
    {
        private readonly WindowList<Explorer> m_Explorers = new WindowList<Explorer>("Microsoft.Office.Interop.Outlook.ExplorersEvents_EventProvider");
        private readonly WindowList<Inspector> m_Inspectors = new WindowList<Inspector>("Microsoft.Office.Interop.Outlook.InspectorsEvents_EventProvider");

        // The folders, kept as Inbox.xml, Contacts.xml and Tasks.xml in dataFolder.
        public OutlookApplication(string dataFolder)
        {
            Inbox = new Folder("Inbox", OlItemType.olMailItem, Path.Combine(dataFolder, "Inbox.xml"));
            Contacts = new Folder("Contacts", OlItemType.olContactItem, Path.Combine(dataFolder, "Contacts.xml"));
            Tasks = new Folder("Tasks", OlItemType.olTaskItem, Path.Combine(dataFolder, "Tasks.xml"));
        }

        public Folder Inbox { get; private set; }
        public Folder Contacts { get; private set; }
        public Folder Tasks { get; private set; }
        public Folder[] Folders { get { return new[] { Inbox, Contacts, Tasks }; } }

        /// <summary>
        /// A fixed value, where Outlook reports the version it is running.
        /// </summary>
        public string Version { get { return "11.0"; } }
        public Explorers Explorers { get { return m_Explorers; } }
        public Inspectors Inspectors { get { return m_Inspectors; } }
        public List<Explorer> ExplorerList { get { return m_Explorers.List; } }
        public List<Inspector> InspectorList { get { return m_Inspectors.List; } }

        /// <summary>
        /// Gives the explorer opened last rather than the one with focus, as Outlook does.
        /// </summary>
        public Explorer ActiveExplorer()
        {
            return m_Explorers.List.Count == 0 ? null : m_Explorers.List[m_Explorers.List.Count - 1];
        }

        public Inspector ActiveInspector()
        {
            return m_Inspectors.List.Count == 0 ? null : m_Inspectors.List[m_Inspectors.List.Count - 1];
        }

        /// <summary>
        /// The type argument is ignored here; Outlook accepts only "MAPI".
        /// </summary>
        public NameSpace GetNamespace(string Type)
        {
            return this;
        }

        /// <summary>
        /// Only Contacts is told apart: any other folder type, Inbox included, gives Tasks, where
        /// Outlook gives the folder asked for.
        /// </summary>
        public MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType)
        {
            return FolderType == OlDefaultFolders.olFolderContacts ? Contacts : Tasks;
        }

        // A new explorer window on a folder: NewExplorer, then its first FolderSwitch.
        public ExplorerWindow OpenExplorer(Folder folder)
        {
            var explorer = new ExplorerWindow(this, folder);
            m_Explorers.List.Add(explorer);
            m_Explorers.Events.Raise<ExplorersEvents>(s => s.NewExplorer(explorer));
            explorer.SwitchFolder(folder);
            return explorer;
        }

        // A new inspector window on an item: NewInspector, then the item's Open.
        public InspectorWindow OpenInspector(Item item)
        {
            var inspector = new InspectorWindow(this, item);
            m_Inspectors.List.Add(inspector);
            m_Inspectors.Events.Raise<InspectorsEvents>(s => s.NewInspector(inspector));
            item.RaiseOpen();
            return inspector;
        }

        internal void Closed(Explorer explorer) { m_Explorers.List.Remove(explorer); }
        internal void Closed(Inspector inspector) { m_Inspectors.List.Remove(inspector); }

        private sealed class WindowList<T> : Explorers, Inspectors
        {
            public readonly List<T> List = new List<T>();
            public readonly EventSource Events;

            public WindowList(string providerType)
            {
                Events = new EventSource(providerType);
            }

            public int Count { get { return List.Count; } }

            public IEnumerator GetEnumerator()
            {
                return List.ToArray().GetEnumerator();
            }

            event ExplorersEvents_NewExplorerEventHandler ExplorersEvents_Event.NewExplorer
            {
                add { Events.Provider<ExplorersEvents_Event>().NewExplorer += value; }
                remove { EventSource.Remove(() => Events.Provider<ExplorersEvents_Event>().NewExplorer -= value); }
            }

            event InspectorsEvents_NewInspectorEventHandler InspectorsEvents_Event.NewInspector
            {
                add { Events.Provider<InspectorsEvents_Event>().NewInspector += value; }
                remove { EventSource.Remove(() => Events.Provider<InspectorsEvents_Event>().NewInspector -= value); }
            }
        }
    }

    public sealed class ExplorerWindow : Explorer
    {
        private readonly OutlookApplication m_Application;
        private readonly Bars m_CommandBars = new Bars();
        private readonly EventSource m_Events = new EventSource("Microsoft.Office.Interop.Outlook.ExplorerEvents_EventProvider");
        private readonly Selected m_Selection = new Selected();

        internal ExplorerWindow(OutlookApplication application, Folder folder)
        {
            m_Application = application;
            Folder = folder;
        }

        public Folder Folder { get; private set; }
        public Bars Bars { get { return m_CommandBars; } }
        public Application Application { get { return m_Application; } }
        public CommandBars CommandBars { get { return m_CommandBars; } }
        public MAPIFolder CurrentFolder { get { return Folder; } }
        public Selection Selection { get { return m_Selection; } }

        // The user choosing another folder.
        public void SwitchFolder(Folder folder)
        {
            Folder = folder;
            m_Selection.List.Clear();
            m_Events.Raise<ExplorerEvents>(s => s.FolderSwitch());
        }

        // The user selecting items of the folder.
        public void Select(params Item[] items)
        {
            m_Selection.List.Clear();
            m_Selection.List.AddRange(items);
            m_Events.Raise<ExplorerEvents>(s => s.SelectionChange());
        }

        public void Close()
        {
            m_Events.Raise<ExplorerEvents>(s => s.Close());
            m_Application.Closed(this);
        }

        private sealed class Selected : Selection
        {
            public readonly List<Item> List = new List<Item>();

            public int Count { get { return List.Count; } }

            public object Item(object Index)
            {
                return List[Convert.ToInt32(Index) - 1];
            }

            public IEnumerator GetEnumerator()
            {
                return List.ToArray().GetEnumerator();
            }
        }

        /// <summary>
        /// Of the explorer's events this stub raises only FolderSwitch, SelectionChange and Close;
        /// Outlook also raises the others as windows activate and folders or views switch.
        /// </summary>
        private ExplorerEvents_Event P { get { return m_Events.Provider<ExplorerEvents_Event>(); } }
        public event ExplorerEvents_ActivateEventHandler Activate { add { P.Activate += value; } remove { EventSource.Remove(() => P.Activate -= value); } }
        public event ExplorerEvents_FolderSwitchEventHandler FolderSwitch { add { P.FolderSwitch += value; } remove { EventSource.Remove(() => P.FolderSwitch -= value); } }
        public event ExplorerEvents_BeforeFolderSwitchEventHandler BeforeFolderSwitch { add { P.BeforeFolderSwitch += value; } remove { EventSource.Remove(() => P.BeforeFolderSwitch -= value); } }
        public event ExplorerEvents_ViewSwitchEventHandler ViewSwitch { add { P.ViewSwitch += value; } remove { EventSource.Remove(() => P.ViewSwitch -= value); } }
        public event ExplorerEvents_BeforeViewSwitchEventHandler BeforeViewSwitch { add { P.BeforeViewSwitch += value; } remove { EventSource.Remove(() => P.BeforeViewSwitch -= value); } }
        public event ExplorerEvents_DeactivateEventHandler Deactivate { add { P.Deactivate += value; } remove { EventSource.Remove(() => P.Deactivate -= value); } }
        public event ExplorerEvents_SelectionChangeEventHandler SelectionChange { add { P.SelectionChange += value; } remove { EventSource.Remove(() => P.SelectionChange -= value); } }
        event ExplorerEvents_CloseEventHandler ExplorerEvents_Event.Close { add { P.Close += value; } remove { EventSource.Remove(() => P.Close -= value); } }
    }

    public sealed class InspectorWindow : Inspector
    {
        private readonly OutlookApplication m_Application;
        private readonly Bars m_CommandBars = new Bars();
        private readonly EventSource m_Events = new EventSource("Microsoft.Office.Interop.Outlook.InspectorEvents_EventProvider");

        internal InspectorWindow(OutlookApplication application, Item item)
        {
            m_Application = application;
            Item = item;
        }

        public Item Item { get; private set; }
        public Bars Bars { get { return m_CommandBars; } }
        public Application Application { get { return m_Application; } }
        public CommandBars CommandBars { get { return m_CommandBars; } }
        public object CurrentItem { get { return Item; } }

        /// <summary>
        /// Always false here, where Outlook answers by the editor the item uses.
        /// </summary>
        public bool IsWordMail()
        {
            return false;
        }

        // The user closing the window: the item's Close, then the inspector's.
        public void Close()
        {
            Item.RaiseClose();
            m_Events.Raise<InspectorEvents>(s => s.Close());
            m_Application.Closed(this);
        }

        /// <summary>
        /// Activate and Deactivate are never raised by this stub, unlike Outlook, which raises them
        /// as the inspector gains and loses focus.
        /// </summary>
        private InspectorEvents_Event P { get { return m_Events.Provider<InspectorEvents_Event>(); } }
        public event InspectorEvents_ActivateEventHandler Activate { add { P.Activate += value; } remove { EventSource.Remove(() => P.Activate -= value); } }
        public event InspectorEvents_DeactivateEventHandler Deactivate { add { P.Deactivate += value; } remove { EventSource.Remove(() => P.Deactivate -= value); } }
        event InspectorEvents_CloseEventHandler InspectorEvents_Event.Close { add { P.Close += value; } remove { EventSource.Remove(() => P.Close -= value); } }
    }
}
