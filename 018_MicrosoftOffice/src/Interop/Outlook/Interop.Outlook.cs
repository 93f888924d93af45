namespace Microsoft.Office.Interop.Outlook
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    
    
    /// <summary>
    ///Outlook's per-connection based event dispatcher implementation for:
    ///    Microsoft.Office.Interop.Outlook.OutlookBarShortcutsEvents
    /// </summary>
    internal sealed partial class OutlookBarShortcutsEvents_EventProvider : OutlookBarShortcutsEvents_Event, IDisposable
    {

        /// <summary>
        /// IConnectionPointContainer Object
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// ArrayList of Event Sink Helpers
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// _OutlookBarShortcutsEvents Event Sink Connection Point
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        ///Initialize the _OutlookBarShortcutsEvents Event Sink/IConnectionPointContainer
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP;
            // The lookup key is built from these 16 bytes through the Guid(byte[]) constructor. It
            // must match the interface ID of this class's event dispinterface, or
            // FindConnectionPoint will not return this source.
            byte[] rgb = new byte[] {
                    124,
                    48,
                    6,
                    0,
                    0,
                    0,
                    0,
                    0,
                    192,
                    0,
                    0,
                    0,
                    0,
                    0,
                    0,
                    70};
            Guid eventSinkGuid = new Guid(rgb);
            // The container is the object passed to the constructor. Init runs lazily from the
            // first add, so nothing is looked up until a handler subscribes.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventSinkGuid, out pCP);
            m_ConnectionPoint = pCP;
            // A fresh list is created each time Init runs. After the last handler is removed, the
            // list is nulled, and the next add rebuilds both it and the connection point.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        ///Wrapper for managing the ShortcutAdd event
        /// </summary>
        public event OutlookBarShortcutsEvents_ShortcutAddEventHandler ShortcutAdd
        {
            add
            {
                // Every add and remove locks this same instance. That keeps the helper list, the
                // connection point and its null state consistent across threads.
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();

                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's ShortcutAdd To The OutlookBarShortcutsEvents_EventProvider.ShortcutAdd Delegate
                    OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = new OutlookBarShortcutsEvents_SinkHelper();
                    // Each subscribed delegate gets its own sink helper and its own Advise call.
                    // Two handlers therefore mean two separate COM connections, each with its own
                    // cookie.
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    // The cookie is kept on the helper because Unadvise in the remove accessor
                    // needs exactly this value to end this one connection.
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    // Only one delegate field is set per helper. The other callbacks on the same
                    // sink see null and do nothing.
                    EventSinkHelper.m_ShortcutAddDelegate = value;
                    // The helper is added to the list only after Advise returns. If Advise throws,
                    // nothing is recorded and the lock is still released by the finally block.
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the ShortcutAdd event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is read before any removal. A value of 1 here means the match
                        // below is the last connection, and the connection point can be released.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;

                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = ((OutlookBarShortcutsEvents_SinkHelper) (m_aEventSinkHelpers[index]));
                                // Matching uses delegate equality. Only the first helper that
                                // equals value is removed, so a handler added twice must be
                                // removed twice. If no helper matches, nothing changes.
                                if (((null != EventSinkHelper.m_ShortcutAddDelegate) 
                                            && ((EventSinkHelper.m_ShortcutAddDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    // The helper was taken out of the list first. The cookie comes
                                    // from the helper itself, not from the list position.
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        // When the last connection is gone, the connection point
                                        // is released and both fields are nulled. This returns the
                                        // provider to its initial state, so a later add calls Init
                                        // again.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    // The loop stops after the first match, so at most one
                                    // subscription ends per remove.
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        ///Wrapper for managing the BeforeShortcutAdd event
        /// </summary>
        public event OutlookBarShortcutsEvents_BeforeShortcutAddEventHandler BeforeShortcutAdd
        {
            // This accessor follows the same pattern as ShortcutAdd: lazy Init, one helper and
            // Advise per delegate, and the cookie kept for Unadvise.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();

                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's BeforeShortcutAdd To The OutlookBarShortcutsEvents_EventProvider.BeforeShortcutAdd Delegate
                    OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = new OutlookBarShortcutsEvents_SinkHelper();
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    EventSinkHelper.m_BeforeShortcutAddDelegate = value;
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the BeforeShortcutAdd event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is captured before removal. A value of 1 triggers release of
                        // the connection point below.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;

                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = ((OutlookBarShortcutsEvents_SinkHelper) (m_aEventSinkHelpers[index]));
                                // Only the first helper whose BeforeShortcutAdd delegate equals
                                // value is removed. Helpers carrying other events' delegates are
                                // skipped because their field here is null.
                                if (((null != EventSinkHelper.m_BeforeShortcutAddDelegate) 
                                            && ((EventSinkHelper.m_BeforeShortcutAddDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        ///Wrapper for managing the BeforeShortcutRemove event
        /// </summary>
        public event OutlookBarShortcutsEvents_BeforeShortcutRemoveEventHandler BeforeShortcutRemove
        {
            // This accessor follows the same pattern as ShortcutAdd: lazy Init, one helper and
            // Advise per delegate, and the cookie kept for Unadvise.
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();

                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's BeforeShortcutRemove To The OutlookBarShortcutsEvents_EventProvider.BeforeShortcutRemove Delegate
                    OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = new OutlookBarShortcutsEvents_SinkHelper();
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    EventSinkHelper.m_BeforeShortcutRemoveDelegate = value;
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the BeforeShortcutRemove event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is captured before removal. A value of 1 triggers release of
                        // the connection point below.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;

                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                OutlookBarShortcutsEvents_SinkHelper EventSinkHelper = ((OutlookBarShortcutsEvents_SinkHelper) (m_aEventSinkHelpers[index]));
                                // Only the first helper whose BeforeShortcutRemove delegate equals
                                // value is removed. Helpers for the other two events are skipped
                                // because their field here is null.
                                if (((null != EventSinkHelper.m_BeforeShortcutRemoveDelegate) 
                                            && ((EventSinkHelper.m_BeforeShortcutRemoveDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }

        /// <summary>
        ///Constructs a new instance of the OutlookBarShortcutsEvents_EventProvider class
        /// </summary>
        public OutlookBarShortcutsEvents_EventProvider(object container)
        {
            // The argument must implement IConnectionPointContainer, or this cast throws
            // InvalidCastException. No connection is made until the first handler is added.
            m_ConnectionPointContainer = ((IConnectionPointContainer) (container));
        }

        /// <summary>
        ///Releases resources associated with the OutlookBarShortcutsEvents_EventProvider object.
        /// </summary>
        public void Dispose()
        {
            // Suppressing finalization after this call keeps the cleanup from running a second
            // time on collection.
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///Outlook's per-connection based event dispatcher implementation for:
    ///    Microsoft.Office.Interop.Outlook.NavigationPaneEvents_12
    /// </summary>
    internal sealed partial class NavigationPaneEvents_12_EventProvider : NavigationPaneEvents_12_Event, IDisposable
    {
        
        /// <summary>
        /// IConnectionPointContainer Object
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// ArrayList of Event Sink Helpers
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// _NavigationPaneEvents_12 Event Sink Connection Point
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        ///Initialize the _NavigationPaneEvents_12 Event Sink/IConnectionPointContainer
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP;
            // The lookup key is built from these 16 bytes through the Guid(byte[]) constructor. It
            // must match the interface ID of the navigation pane event dispinterface.
            byte[] rgb = new byte[] {
                    243,
                    48,
                    6,
                    0,
                    0,
                    0,
                    0,
                    0,
                    192,
                    0,
                    0,
                    0,
                    0,
                    0,
                    0,
                    70};
            Guid eventSinkGuid = new Guid(rgb);
            m_ConnectionPointContainer.FindConnectionPoint(ref eventSinkGuid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        ///Wrapper for managing the ModuleSwitch event
        /// </summary>
        public event NavigationPaneEvents_12_ModuleSwitchEventHandler ModuleSwitch
        {
            add
            {
                // Add and remove lock this instance, keeping the helper list and connection point
                // consistent across threads.
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();
                    
                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's ModuleSwitch To The NavigationPaneEvents_12_EventProvider.ModuleSwitch Delegate
                    NavigationPaneEvents_12_SinkHelper EventSinkHelper = new NavigationPaneEvents_12_SinkHelper();
                    // Each ModuleSwitch handler gets its own helper and its own Advise call. The
                    // returned cookie is stored for Unadvise.
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    EventSinkHelper.m_ModuleSwitchDelegate = value;
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the ModuleSwitch event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is read before removal. A value of 1 means the match is the
                        // last connection, and the connection point is released.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;
                        
                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                NavigationPaneEvents_12_SinkHelper EventSinkHelper = ((NavigationPaneEvents_12_SinkHelper) (m_aEventSinkHelpers[index]));
                                // The first helper whose delegate equals value is removed. A
                                // handler added twice needs two removes, and an unknown handler is
                                // ignored.
                                if (((null != EventSinkHelper.m_ModuleSwitchDelegate) 
                                            && ((EventSinkHelper.m_ModuleSwitchDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        // Releasing and nulling both fields resets the provider,
                                        // so the next add calls Init again.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        ///Constructs a new instance of the NavigationPaneEvents_12_EventProvider class
        /// </summary>
        public NavigationPaneEvents_12_EventProvider(object container)
        {
            // The argument must implement IConnectionPointContainer, or the cast throws.
            // Connecting is deferred until the first add.
            m_ConnectionPointContainer = ((IConnectionPointContainer) (container));
        }
        
        /// <summary>
        ///Releases resources associated with the NavigationPaneEvents_12_EventProvider object.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///This class contains the event sink helper for the NavigationPaneEvents_12 dispinterface
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class NavigationPaneEvents_12_SinkHelper : NavigationPaneEvents_12
    {
        
        /// <summary>
        /// This stays 0 until Advise returns. It is then the value the provider passes to Unadvise.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///NavigationPaneEvents_12_Event_ModuleSwitchEventHandler But Typed
        ///Helpstring: occurs when the current navigation module changes in the navigation pane
        /// </summary>
        public NavigationPaneEvents_12_ModuleSwitchEventHandler m_ModuleSwitchDelegate;

        /// <summary>
        ///NavigationPaneEvents_12 Method ModuleSwitch For Event ModuleSwitch
        ///Helpstring: occurs when the current navigation module changes in the navigation pane
        /// </summary>
        public void ModuleSwitch(NavigationModule param0)
        {
            // The null check lets the sink be advised before or without a delegate. An event then
            // arrives with no effect.
            if (m_ModuleSwitchDelegate != null) m_ModuleSwitchDelegate(param0);
        }
        
        internal NavigationPaneEvents_12_SinkHelper()
        {
            // Starting at zero and null means an unconnected helper forwards nothing.
            m_dwCookie = 0;
            m_ModuleSwitchDelegate = null;
        }
    }
    
    /// <summary>
    ///Outlook's per-connection based event dispatcher implementation for:
    ///    Microsoft.Office.Interop.Outlook.AccountSelectorEvents
    /// </summary>
    internal sealed partial class AccountSelectorEvents_EventProvider : AccountSelectorEvents_Event, IDisposable
    {
        
        /// <summary>
        /// IConnectionPointContainer Object
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// ArrayList of Event Sink Helpers
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// _AccountSelectorEvents Event Sink Connection Point
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        ///Initialize the _AccountSelectorEvents Event Sink/IConnectionPointContainer
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP;
            // The lookup key is built from these 16 bytes through the Guid(byte[]) constructor. It
            // must match the interface ID of the account selector event dispinterface.
            byte[] rgb = new byte[] {
                    4,
                    49,
                    6,
                    0,
                    0,
                    0,
                    0,
                    0,
                    192,
                    0,
                    0,
                    0,
                    0,
                    0,
                    0,
                    70};
            Guid eventSinkGuid = new Guid(rgb);
            m_ConnectionPointContainer.FindConnectionPoint(ref eventSinkGuid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        ///Wrapper for managing the SelectedAccountChange event
        /// </summary>
        public event AccountSelectorEvents_SelectedAccountChangeEventHandler SelectedAccountChange
        {
            add
            {
                // Add and remove lock this instance, keeping the helper list and connection point
                // consistent across threads.
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();
                    
                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's SelectedAccountChange To The AccountSelectorEvents_EventProvider.SelectedAccountChange Delegate
                    AccountSelectorEvents_SinkHelper EventSinkHelper = new AccountSelectorEvents_SinkHelper();
                    // Each SelectedAccountChange handler gets its own helper, Advise call and
                    // stored cookie.
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    EventSinkHelper.m_SelectedAccountChangeDelegate = value;
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the SelectedAccountChange event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is read before removal. A value of 1 means this is the last
                        // connection, and the connection point is released.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;
                        
                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                AccountSelectorEvents_SinkHelper EventSinkHelper = ((AccountSelectorEvents_SinkHelper) (m_aEventSinkHelpers[index]));
                                // The first helper whose delegate equals value is removed.
                                // Duplicates need repeated removes, and an unknown handler changes
                                // nothing.
                                if (((null != EventSinkHelper.m_SelectedAccountChangeDelegate) 
                                            && ((EventSinkHelper.m_SelectedAccountChangeDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        // Nulling both fields returns the provider to its
                                        // unconnected state, so the next add re-runs Init.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        ///Constructs a new instance of the AccountSelectorEvents_EventProvider class
        /// </summary>
        public AccountSelectorEvents_EventProvider(object container)
        {
            // The argument must implement IConnectionPointContainer, or the cast throws.
            // Connecting is deferred until the first add.
            m_ConnectionPointContainer = ((IConnectionPointContainer) (container));
        }
        
        /// <summary>
        ///Releases resources associated with the AccountSelectorEvents_EventProvider object.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///This class contains the event sink helper for the AccountSelectorEvents dispinterface
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class AccountSelectorEvents_SinkHelper : AccountSelectorEvents
    {
        
        /// <summary>
        /// This stays 0 until Advise returns. It is then the value the provider passes to Unadvise.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///AccountSelectorEvents_Event_SelectedAccountChangeEventHandler But Typed
        ///Helpstring: occurs when selected account changes in the Account Selector control
        /// </summary>
        public AccountSelectorEvents_SelectedAccountChangeEventHandler m_SelectedAccountChangeDelegate;

        /// <summary>
        ///AccountSelectorEvents Method SelectedAccountChange For Event SelectedAccountChange
        ///Helpstring: occurs when selected account changes in the Account Selector control
        /// </summary>
        public void SelectedAccountChange(Account param0)
        {
            // The Account argument is passed to the handler unchanged. If no delegate is set, the
            // event is ignored.
            if (m_SelectedAccountChangeDelegate != null) m_SelectedAccountChangeDelegate(param0);
        }

        internal AccountSelectorEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_SelectedAccountChangeDelegate = null;
        }
    }
    
    /// <summary>
    ///Outlook's per-connection based event dispatcher implementation for:
    ///    Microsoft.Office.Interop.Outlook.AccountsEvents
    /// </summary>
    internal sealed partial class AccountsEvents_EventProvider : AccountsEvents_Event, IDisposable
    {
        
        /// <summary>
        /// IConnectionPointContainer Object
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// ArrayList of Event Sink Helpers
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// _AccountsEvents Event Sink Connection Point
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        ///Initialize the _AccountsEvents Event Sink/IConnectionPointContainer
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP;
            // The lookup key is built from these 16 bytes through the Guid(byte[]) constructor. It
            // must match the interface ID of the accounts event dispinterface.
            byte[] rgb = new byte[] {
                    5,
                    49,
                    6,
                    0,
                    0,
                    0,
                    0,
                    0,
                    192,
                    0,
                    0,
                    0,
                    0,
                    0,
                    0,
                    70};
            Guid eventSinkGuid = new Guid(rgb);
            m_ConnectionPointContainer.FindConnectionPoint(ref eventSinkGuid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        ///Wrapper for managing the AutoDiscoverComplete event
        /// </summary>
        public event AccountsEvents_AutoDiscoverCompleteEventHandler AutoDiscoverComplete
        {
            add
            {
                // Add and remove lock this instance, keeping the helper list and connection point
                // consistent across threads.
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Initialize m_ConnectionPointContainer
                    //Advise For This Event
                    //Else Do Nothing
                    if ((m_ConnectionPoint == null)) Init();
                    
                    //Add a New Event Sink Helper
                    //Advise For This Connection Point
                    //Tie The Connection Point's Event Sink's AutoDiscoverComplete To The AccountsEvents_EventProvider.AutoDiscoverComplete Delegate
                    AccountsEvents_SinkHelper EventSinkHelper = new AccountsEvents_SinkHelper();
                    // Each AutoDiscoverComplete handler gets its own helper, Advise call and
                    // stored cookie.
                    int pdwCookie = 0;
                    m_ConnectionPoint.Advise(EventSinkHelper, out pdwCookie);
                    EventSinkHelper.m_dwCookie = pdwCookie;
                    EventSinkHelper.m_AutoDiscoverCompleteDelegate = value;
                    m_aEventSinkHelpers.Add(EventSinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            //Wrapper for Unmanaging the AutoDiscoverComplete event
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    //If not Initialized then Exit
                    //Else Search All Event Sink Helpers For Specified Delegate
                    if ((m_aEventSinkHelpers != null))
                    {
                        // The count is read before removal. A value of 1 means this is the last
                        // connection, and the connection point is released.
                        int icookie = m_aEventSinkHelpers.Count;
                        int index = 0;
                        
                        //Search All Event Sink Helpers For Specified Delegate
                        if ((0 < icookie))
                            do
                            {
                                AccountsEvents_SinkHelper EventSinkHelper = ((AccountsEvents_SinkHelper) (m_aEventSinkHelpers[index]));
                                // The first helper whose delegate equals value is removed.
                                // Duplicates need repeated removes, and an unknown handler changes
                                // nothing.
                                if (((null != EventSinkHelper.m_AutoDiscoverCompleteDelegate) 
                                            && ((EventSinkHelper.m_AutoDiscoverCompleteDelegate.Equals(value) == true))))
                                {
                                    //Remove Event Sink Helper From ArrayList
                                    //Unadvise For This Connection Point
                                    //If This Is The Last Event Sink Helper Release Connection Point
                                    //Else Continue Looping
                                    m_aEventSinkHelpers.RemoveAt(index);
                                    m_ConnectionPoint.Unadvise(EventSinkHelper.m_dwCookie);
                                    if ((icookie == 1))
                                    {
                                        // Nulling both fields returns the provider to its
                                        // unconnected state, so the next add re-runs Init.
                                        Marshal.ReleaseComObject(m_ConnectionPoint);
                                        m_ConnectionPoint = null;
                                        m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < icookie));
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        ///Constructs a new instance of the AccountsEvents_EventProvider class
        /// </summary>
        public AccountsEvents_EventProvider(object container)
        {
            // The argument must implement IConnectionPointContainer, or the cast throws.
            // Connecting is deferred until the first add.
            m_ConnectionPointContainer = ((IConnectionPointContainer) (container));
        }
        
        /// <summary>
        ///Releases resources associated with the AccountsEvents_EventProvider object.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    ///This class contains the event sink helper for the AccountsEvents dispinterface
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class AccountsEvents_SinkHelper : AccountsEvents
    {
        
        /// <summary>
        /// This stays 0 until Advise returns. It is then the value used for Unadvise.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///AccountsEvents_Event_AutoDiscoverCompleteEventHandler But Typed
        ///Helpstring: Called when AutoDiscover has completed.
        /// </summary>
        public AccountsEvents_AutoDiscoverCompleteEventHandler m_AutoDiscoverCompleteDelegate;

        /// <summary>
        ///AccountsEvents Method AutoDiscoverComplete For Event AutoDiscoverComplete
        ///Helpstring: Called when AutoDiscover has completed.
        /// </summary>
        public void AutoDiscoverComplete(Account param0)
        {
            // The Account argument is passed to the handler unchanged. If no delegate is set, the
            // event is ignored.
            if (m_AutoDiscoverCompleteDelegate != null) m_AutoDiscoverCompleteDelegate(param0);
        }

        internal AccountsEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_AutoDiscoverCompleteDelegate = null;
        }
    }
    
    /// <summary>
    ///This class contains the event sink helper for the OlkCommandButtonEvents dispinterface
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class OlkCommandButtonEvents_SinkHelper : OlkCommandButtonEvents
    {
        
        /// <summary>
        /// This stays 0 until a provider advises this sink and stores the returned cookie.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_ClickEventHandler But Typed
        ///Helpstring: Occurs when clicked.
        /// </summary>
        public OlkCommandButtonEvents_ClickEventHandler m_ClickDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_DoubleClickEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_MouseDownEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_MouseMoveEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_MouseUpEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_EnterEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_EnterEventHandler m_EnterDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_ExitEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_ExitEventHandler m_ExitDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_KeyDownEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_KeyPressEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_KeyUpEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_AfterUpdateEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents_Event_BeforeUpdateEventHandler But Typed
        /// </summary>
        public OlkCommandButtonEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
        
        /// <summary>
        ///OlkCommandButtonEvents Method Click For Event Click
        ///Helpstring: Occurs when clicked.
        /// </summary>
        public void Click()
        {
            // Every callback checks its own delegate. A sink advised for one event safely receives
            // all the others as no-ops.
            if (m_ClickDelegate != null) m_ClickDelegate();
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method DoubleClick For Event DoubleClick
        /// </summary>
        public void DoubleClick()
        {
            if (m_DoubleClickDelegate != null) m_DoubleClickDelegate();
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method MouseDown For Event MouseDown
        /// </summary>
        public void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3)
        {
            // The button, shift state and two coordinates are forwarded in the same order they
            // were received.
            if (m_MouseDownDelegate != null) m_MouseDownDelegate(param0, param1, param2, param3);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method MouseMove For Event MouseMove
        /// </summary>
        public void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3)
        {
            if (m_MouseMoveDelegate != null) m_MouseMoveDelegate(param0, param1, param2, param3);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method MouseUp For Event MouseUp
        /// </summary>
        public void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3)
        {
            if (m_MouseUpDelegate != null) m_MouseUpDelegate(param0, param1, param2, param3);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method Enter For Event Enter
        /// </summary>
        public void Enter()
        {
            if (m_EnterDelegate != null) m_EnterDelegate();
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method Exit For Event Exit
        /// </summary>
        public void Exit(ref bool param0)
        {
            // The flag is passed by ref, so a value the handler sets is returned to the caller of
            // Exit. If no handler is set, it comes back unchanged.
            if (m_ExitDelegate != null) m_ExitDelegate(ref param0);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method KeyDown For Event KeyDown
        /// </summary>
        public void KeyDown(ref int param0, OlShiftState param1)
        {
            // The key code is passed by ref, so a handler can replace it and the caller sees the
            // new value.
            if (m_KeyDownDelegate != null) m_KeyDownDelegate(ref param0, param1);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method KeyPress For Event KeyPress
        /// </summary>
        public void KeyPress(ref int param0)
        {
            // The key code is passed by ref, so a handler can change it before it is returned.
            if (m_KeyPressDelegate != null) m_KeyPressDelegate(ref param0);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method KeyUp For Event KeyUp
        /// </summary>
        public void KeyUp(ref int param0, OlShiftState param1)
        {
            if (m_KeyUpDelegate != null) m_KeyUpDelegate(ref param0, param1);
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method AfterUpdate For Event AfterUpdate
        /// </summary>
        public void AfterUpdate()
        {
            if (m_AfterUpdateDelegate != null) m_AfterUpdateDelegate();
        }
        
        /// <summary>
        ///OlkCommandButtonEvents Method BeforeUpdate For Event BeforeUpdate
        /// </summary>
        public void BeforeUpdate(ref bool param0)
        {
            // The flag is passed by ref, so a handler's change is visible to the caller. If no
            // handler is set, it is left as received.
            if (m_BeforeUpdateDelegate != null) m_BeforeUpdateDelegate(ref param0);
        }
        
        internal OlkCommandButtonEvents_SinkHelper()
        {
            // All delegates start as null, so every callback is a no-op until one is assigned.
            m_dwCookie = 0;
            m_ClickDelegate = null;
            m_DoubleClickDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_EnterDelegate = null;
            m_ExitDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_AfterUpdateDelegate = null;
            m_BeforeUpdateDelegate = null;
        }
    }
}
