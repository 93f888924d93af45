/*
 * Exposes six COM callbacks as .NET events. The provider lazily looks up one connection point.
 * Every subscription, whatever its event, gets its own sink, which is advised separately, keeps
 * its cookie and fills just one of its six delegate fields. All subscriptions live in one shared
 * list, guarded by a lock on the provider. A removal searches that list by the event's own
 * delegate field and unadvises the first match; if that match was the only sink left, it also
 * releases the connection point so the next subscription runs Init again. Several callbacks pass
 * by-reference arguments through, so handlers can send values back to the caller.
 */
namespace QuabeVik
{
    using System;
    using System.Runtime;
    using System.Collections;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Each advised instance receives every callback of the interface, but only the method whose
    /// delegate the provider set does anything; the other five see a null field and return.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CBackup_SinkHelper : __CBackup
    {
        /// <summary>
        /// The fields are public so the provider can assign one delegate and the cookie right after
        /// Advise.
        /// </summary>
        public __CBackup_UpdateProgressEventHandler m_UpdateProgressDelegate;
        public __CBackup_ShowMessageEventHandler m_ShowMessageDelegate;
        public __CBackup_DatabaseCorruptionFoundEventHandler m_DatabaseCorruptionFoundDelegate;
        public __CBackup_RequestAdditionalFilesEventHandler m_RequestAdditionalFilesDelegate;
        public __CBackup_RestoreAdditionalFilesEventHandler m_RestoreAdditionalFilesDelegate;
        public __CBackup_SelectFolderEventHandler m_SelectFolderDelegate;
        /// <summary>
        /// Holds the cookie from Advise; the remove methods pass it to Unadvise to disconnect this
        /// one sink.
        /// </summary>
        public int m_dwCookie;
        
        public void UpdateProgress(int param0, string param1)
        {
            if ((this.m_UpdateProgressDelegate != null))
            {
                this.m_UpdateProgressDelegate(param0, param1);
            }
        }
        
        /// <summary>
        /// param3 arrives by reference and is handed on by reference, so a result the handler
        /// assigns becomes the value this method returns through it. With no handler, the caller's
        /// value comes back unchanged.
        /// </summary>
        public void ShowMessage(string param0, VBA.VbMsgBoxStyle param1, string param2, ref VBA.VbMsgBoxResult param3)
        {
            if ((this.m_ShowMessageDelegate != null))
            {
                this.m_ShowMessageDelegate(param0, param1, param2, ref param3);
            }
        }
        
        public void DatabaseCorruptionFound()
        {
            if ((this.m_DatabaseCorruptionFoundDelegate != null))
            {
                this.m_DatabaseCorruptionFoundDelegate();
            }
        }
        
        /// <summary>
        /// The collection reference itself is passed by reference, so a handler may replace the
        /// whole collection, not only add to it; param2 and param3 are passed on as received.
        /// </summary>
        public void RequestAdditionalFiles(ref VBA.Collection param0, string param1, object param2, object param3)
        {
            if ((this.m_RequestAdditionalFilesDelegate != null))
            {
                this.m_RequestAdditionalFilesDelegate(ref param0, param1, param2, param3);
            }
        }
        
        public void RestoreAdditionalFiles(string param0, string param1, string param2)
        {
            if ((this.m_RestoreAdditionalFilesDelegate != null))
            {
                this.m_RestoreAdditionalFilesDelegate(param0, param1, param2);
            }
        }
        
        /// <summary>
        /// The chosen folder comes back through param1; if no handler is attached, it keeps the
        /// value that was passed in.
        /// </summary>
        public void SelectFolder(string param0, ref string param1)
        {
            if ((this.m_SelectFolderDelegate != null))
            {
                this.m_SelectFolderDelegate(param0, ref param1);
            }
        }
        
        /// <summary>
        /// Leaves the cookie at 0 and all six delegates null until the provider fills them.
        /// </summary>
        internal __CBackup_SinkHelper()
        {
            m_dwCookie = 0;
            m_UpdateProgressDelegate = null;
            m_ShowMessageDelegate = null;
            m_DatabaseCorruptionFoundDelegate = null;
            m_RequestAdditionalFilesDelegate = null;
            m_RestoreAdditionalFilesDelegate = null;
            m_SelectFolderDelegate = null;
        }
    }

    internal sealed partial class __CBackup_EventProvider : __CBackup_Event, IDisposable
    {
        
        /// <summary>
        /// Cast from the constructor's argument and read only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One untyped list holds the sinks for all six events in subscription order; each remove
        /// casts the entries back to the sink type.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null both before the first subscription and after the last removal; the add methods use
        /// that null as the trigger to run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs with the lock held. The 16 bytes form the Guid of the outgoing interface to look
        /// up; the connection point found is stored and a new empty list is started, replacing any
        /// earlier list reference.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            byte[] aBytes = new byte[] {
                    156,
                    49,
                    80,
                    242,
                    54,
                    127,
                    135,
                    77,
                    158,
                    36,
                    148,
                    116,
                    49,
                    151,
                    62,
                    237};
            Guid tmpRef = new Guid(aBytes);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpRef, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        public void add_UpdateProgress(__CBackup_UpdateProgressEventHandler handler)
        {
            // Holds the provider lock for the whole add, so Init, Advise and the list update
            // happen as one step relative to other add and remove calls for any of the six events.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                // Advise happens before the delegate is assigned, so a callback arriving in
                // between reaches a sink with a null field and is ignored. If Advise throws,
                // nothing is added and the finally still releases the lock.
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_UpdateProgressDelegate = handler;
                // Every call appends a new sink, even for a handler already subscribed, so the
                // same delegate added twice runs twice per callback.
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose progress delegate equals handler. Sinks made for the other
        /// five events have a null field here and are passed over.
        /// </summary>
        public void remove_UpdateProgress(__CBackup_UpdateProgressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                // Returns without effect when no sinks exist. A handler that matches no sink also
                // leaves everything as it was.
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_UpdateProgressDelegate != null) 
                                        && anItem.m_UpdateProgressDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                // Uses the count from before RemoveAt. Example: one progress sink
                                // and one folder sink give aCount 2, so removing the progress
                                // handler leaves one sink and the connection point stays open.
                                // Removing the folder handler next gives aCount 1, so the code
                                // below runs.
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                // Releasing the wrapper and nulling both fields returns the
                                // provider to its freshly constructed state, so the next add call
                                // runs Init and builds a new list.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same pattern as the progress subscription, storing the handler in the
        /// message delegate of a new sink.
        /// </summary>
        public void add_ShowMessage(__CBackup_ShowMessageEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_ShowMessageDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Only sinks created by add_ShowMessage carry a non-null message delegate, so only those
        /// can match here.
        /// </summary>
        public void remove_ShowMessage(__CBackup_ShowMessageEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_ShowMessageDelegate != null) 
                                        && anItem.m_ShowMessageDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler takes no arguments; otherwise this follows the same steps as the other add
        /// methods.
        /// </summary>
        public void add_DatabaseCorruptionFound(__CBackup_DatabaseCorruptionFoundEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_DatabaseCorruptionFoundDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Delegate Equals compares target and method, so passing a new delegate instance built
        /// from the same method and object still finds the sink.
        /// </summary>
        public void remove_DatabaseCorruptionFound(__CBackup_DatabaseCorruptionFoundEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_DatabaseCorruptionFoundDelegate != null) 
                                        && anItem.m_DatabaseCorruptionFoundDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler stored here receives the collection by reference, so it can replace the
        /// collection the caller holds.
        /// </summary>
        public void add_RequestAdditionalFiles(__CBackup_RequestAdditionalFilesEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_RequestAdditionalFilesDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// The loop exits right after the first match, so a later sink holding the same handler
        /// stays advised until another remove call.
        /// </summary>
        public void remove_RequestAdditionalFiles(__CBackup_RequestAdditionalFilesEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_RequestAdditionalFilesDelegate != null) 
                                        && anItem.m_RequestAdditionalFilesDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Creates and advises one more sink whose only set field is the restore delegate.
        /// </summary>
        public void add_RestoreAdditionalFiles(__CBackup_RestoreAdditionalFilesEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_RestoreAdditionalFilesDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// aCount counts the sinks of all six events together, so the release below happens only
        /// when this was the last sink of any event.
        /// </summary>
        public void remove_RestoreAdditionalFiles(__CBackup_RestoreAdditionalFilesEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_RestoreAdditionalFilesDelegate != null) 
                                        && anItem.m_RestoreAdditionalFilesDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The handler stored here can return a folder through its by-reference argument.
        /// </summary>
        public void add_SelectFolder(__CBackup_SelectFolderEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CBackup_SinkHelper aSinkHelper = new __CBackup_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_SelectFolderDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches on the folder delegate only; sinks for the other five events are passed over.
        /// </summary>
        public void remove_SelectFolder(__CBackup_SelectFolderEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CBackup_SinkHelper anItem = ((__CBackup_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_SelectFolderDelegate != null) 
                                        && anItem.m_SelectFolderDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            aIndex = (aIndex + 1);
                        }
                        while ((aIndex < aCount));
                    }
                }
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// No COM lookup happens here; the first add call triggers it. An argument that is not an
        /// IConnectionPointContainer throws InvalidCastException at this cast.
        /// </summary>
        public __CBackup_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        public void Dispose()
        {
            // Passes both fields by reference to a shared release helper, which can therefore
            // reset them, and then suppresses finalization.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
        /// <summary>
        /// These explicit implementations route subscriptions on the event interface to the
        /// matching add and remove methods, so callers using the interface get the locking and sink
        /// handling above.
        /// </summary>
        event __CBackup_UpdateProgressEventHandler __CBackup_Event.UpdateProgress { add { add_UpdateProgress(value); } remove { remove_UpdateProgress(value); } }
        event __CBackup_ShowMessageEventHandler __CBackup_Event.ShowMessage { add { add_ShowMessage(value); } remove { remove_ShowMessage(value); } }
        event __CBackup_DatabaseCorruptionFoundEventHandler __CBackup_Event.DatabaseCorruptionFound { add { add_DatabaseCorruptionFound(value); } remove { remove_DatabaseCorruptionFound(value); } }
        event __CBackup_RequestAdditionalFilesEventHandler __CBackup_Event.RequestAdditionalFiles { add { add_RequestAdditionalFiles(value); } remove { remove_RequestAdditionalFiles(value); } }
        event __CBackup_RestoreAdditionalFilesEventHandler __CBackup_Event.RestoreAdditionalFiles { add { add_RestoreAdditionalFiles(value); } remove { remove_RestoreAdditionalFiles(value); } }
        event __CBackup_SelectFolderEventHandler __CBackup_Event.SelectFolder { add { add_SelectFolder(value); } remove { remove_SelectFolder(value); } }
    }
}
