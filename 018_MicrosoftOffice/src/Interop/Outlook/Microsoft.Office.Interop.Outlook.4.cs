/*
 * Connects COM connection-point events from Outlook and Office objects to .NET delegates. Each
 * event provider holds an IConnectionPointContainer given to its constructor. The first handler
 * added calls Init, which looks up the connection point for one outgoing interface and creates the
 * list of sink helpers. Each add creates a new sink helper, advises it, and stores its cookie, its
 * handler and the helper itself. Each remove finds the first helper holding an equal delegate,
 * unadvises it by cookie, and, if that helper was the last one, releases the connection point so
 * the next add runs Init again; all adds and removes lock the provider instance.
 */
namespace Microsoft.Office.Interop.Outlook
{
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    using System;

    /// <summary>
    /// Sink object passed to a connection point. ClassInterfaceType.None gives COM only the
    /// interfaces it implements, with no generated class interface, and FHidden keeps the type out
    /// of type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DRecipientControlEvents_SinkHelper : _DRecipientControlEvents
    {
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise, kept so the sink can later be unadvised; it
        /// stays zero until the sink is advised.
        /// </summary>
        public int m_dwCookie;

        internal _DRecipientControlEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    internal sealed partial class _DRecipientControlEvents_EventProvider : _DRecipientControlEvents_Event, IDisposable
    {
        /// <summary>
        /// Cast from the constructor argument; Init queries it for the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per added handler. It is null before the first Init and becomes null again
        /// when the last helper is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected; an add that finds it null runs Init first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            // Copies the 16 IID bytes of the outgoing interface into a fresh buffer and builds the
            // Guid that FindConnectionPoint looks up.
            byte[] destinationArray = new byte[0x10];
            Array.Copy(new byte[] { 
                0x17, 0x7e, 0x7e, 0xd8, 0x97, 0x68, 0xce, 0x11, 0xa6, 0xc0, 0, 170, 0, 0x60, 0x8f, 170
             }, 0, destinationArray, 0, 0x10);
            Guid riid = new Guid(destinationArray);
            IConnectionPoint ppCP = null;
            // The ComTypes declaration returns no HRESULT, so a failed lookup throws, and the
            // fields below are then left as they were.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            // The helper list is created only here, once the connection point is stored, so the
            // two fields become non-null together.
            this.m_aEventSinkHelpers = new ArrayList();
        }


        /// <summary>
        /// Nothing is connected here; the connection point is looked up lazily by the first add. A
        /// container object that does not support IConnectionPointContainer makes the cast throw.
        /// </summary>
        public _DRecipientControlEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }


        /// <summary>
        /// Runs the class's finalization step directly and then suppresses it, so the garbage
        /// collector does not repeat it.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}

namespace Microsoft.Office.Core
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    /// <summary>
    /// Sink for button click events. It forwards each Click callback to the single delegate stored
    /// by add_Click.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _CommandBarButtonEvents_SinkHelper : _CommandBarButtonEvents
    {
        /// <summary>
        /// Set by add_Click only after the helper has been advised. While it is null, Click
        /// callbacks are ignored.
        /// </summary>
        public _CommandBarButtonEvents_ClickEventHandler m_ClickDelegate;
        /// <summary>
        /// Cookie from Advise, used by remove_Click to unadvise this sink.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the COM event source. The flag is passed by ref, so a value the handler
        /// assigns to param1 goes back to the source.
        /// </summary>
        public void Click(CommandBarButton param0, ref bool param1)
        {
            if (this.m_ClickDelegate != null)
            {
                this.m_ClickDelegate(param0, ref param1);
            }
        }

        /// <summary>
        /// Internal, so helpers are created only by the event provider's add method.
        /// </summary>
        internal _CommandBarButtonEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
        }
    }

    internal sealed partial class _CommandBarButtonEvents_EventProvider : _CommandBarButtonEvents_Event, IDisposable
    {
        /// <summary>
        /// Container passed to the constructor; Init asks it for the click connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Advised helpers, one per add_Click call; null while no handler is connected.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add_Click and again after the last handler is removed.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Same lazy setup as the other providers, using this interface's IID bytes: find the
        /// connection point, then start an empty helper list.
        /// </summary>
        private void Init()
        {
            byte[] destinationArray = new byte[0x10];
            Array.Copy(new byte[] { 
                0x51, 3, 12, 0, 0, 0, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70
             }, 0, destinationArray, 0, 0x10);
            Guid riid = new Guid(destinationArray);
            IConnectionPoint ppCP = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Adds a handler by advising a dedicated sink helper for it. Adding the same handler twice
        /// creates two sinks, so the handler then runs twice for each click.
        /// </summary>
        public void add_Click(_CommandBarButtonEvents_ClickEventHandler handler)
        {
            // Locks the provider instance, so concurrent adds and removes cannot interleave the
            // lazy Init with the list updates.
            Monitor.Enter(this);
            try
            {
                // Covers both the first add and any add after every handler was removed, because
                // removal nulls this field.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _CommandBarButtonEvents_SinkHelper helper = new _CommandBarButtonEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise happens before the delegate is assigned. A callback that arrives in
                // between finds a null delegate and is dropped by the helper's check.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ClickDelegate = handler;
                // The helper is recorded only after Advise succeeds. If Advise throws, nothing is
                // added, and the finally block still releases the lock.
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one registration of the handler. A handler that is not found, or a provider with
        /// no list, leaves everything unchanged.
        /// </summary>
        public void remove_Click(_CommandBarButtonEvents_ClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is read before removal, so a value of 1 means this helper is the
                    // only one left.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _CommandBarButtonEvents_SinkHelper helper = (_CommandBarButtonEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method, so a new delegate built
                        // from the same method and object matches the one that was added.
                        if ((helper.m_ClickDelegate != null) && helper.m_ClickDelegate.Equals(handler))
                        {
                            // The helper leaves the list first, and the loop breaks right after,
                            // so the stale count is never used to index the shortened list. Only
                            // the first matching helper is removed.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: one handler added gives count 1, so the connection point is
                            // released and both fields are nulled, and the next add_Click calls
                            // Init again. With two handlers, count is 2 and the provider stays
                            // connected with one helper.
                            if (count == 1)
                            {
                                // Drops the runtime callable wrapper's reference to the connection
                                // point before the field is cleared.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Stores the container only. Handlers are connected lazily by add_Click.
        /// </summary>
        public _CommandBarButtonEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }


        /// <summary>
        /// Runs the finalization step directly, then tells the garbage collector not to run it
        /// again.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}


namespace Microsoft.Office.Interop.Outlook
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    /// <summary>
    /// A single helper type serves both store events. Each instance has only the delegate for the
    /// event it was advised for, and the other event's callback finds a null field and does
    /// nothing.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class StoresEvents_12_SinkHelper : StoresEvents_12
    {
        /// <summary>
        /// Set only by add_BeforeStoreRemove; helpers created for StoreAdd leave it null.
        /// </summary>
        public StoresEvents_12_BeforeStoreRemoveEventHandler m_BeforeStoreRemoveDelegate;
        /// <summary>
        /// Set only by add_StoreAdd; helpers created for BeforeStoreRemove leave it null.
        /// </summary>
        public StoresEvents_12_StoreAddEventHandler m_StoreAddDelegate;
        public int m_dwCookie;

        /// <summary>
        /// The ref flag lets the handler's assignment to param1 flow back to the COM caller.
        /// </summary>
        public void BeforeStoreRemove(Store param0, ref bool param1)
        {
            if (this.m_BeforeStoreRemoveDelegate != null)
            {
                this.m_BeforeStoreRemoveDelegate(param0, ref param1);
            }
        }

        /// <summary>
        /// Forwards the added store to the handler. There is no return path to the source.
        /// </summary>
        public void StoreAdd(Store param0)
        {
            if (this.m_StoreAddDelegate != null)
            {
                this.m_StoreAddDelegate(param0);
            }
        }

        /// <summary>
        /// Both delegates start null, so a newly advised helper ignores events until its provider
        /// assigns one of them.
        /// </summary>
        internal StoresEvents_12_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeforeStoreRemoveDelegate = null;
            this.m_StoreAddDelegate = null;
        }
    }

    internal sealed partial class StoresEvents_12_EventProvider : StoresEvents_12_Event, IDisposable
    {
        /// <summary>
        /// Container given to the constructor; Init asks it for the store events connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the helpers for both store events in one list, behind one connection point.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Shared by both events. It is released only when the list empties, whichever event that
        /// last helper served.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Advises a new helper carrying only the BeforeStoreRemove delegate, after running Init if
        /// no connection point is held.
        /// </summary>
        public void add_BeforeStoreRemove(StoresEvents_12_BeforeStoreRemoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                StoresEvents_12_SinkHelper helper = new StoresEvents_12_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                // Assigned after Advise, so a BeforeStoreRemove callback that arrives earlier is
                // ignored by the helper's null check.
                helper.m_BeforeStoreRemoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only helpers whose BeforeStoreRemove field is set, so helpers added for StoreAdd
        /// are skipped.
        /// </summary>
        public void remove_BeforeStoreRemove(StoresEvents_12_BeforeStoreRemoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        StoresEvents_12_SinkHelper helper = (StoresEvents_12_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_BeforeStoreRemoveDelegate != null) && helper.m_BeforeStoreRemoveDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with one StoreAdd helper and one BeforeStoreRemove helper,
                            // count is 2, so removing the BeforeStoreRemove handler keeps the
                            // connection open for StoreAdd.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Looks up the connection point for this interface's IID and creates a new empty helper
        /// list. Callers run it only while the connection point is null.
        /// </summary>
        private void Init()
        {
            byte[] destinationArray = new byte[0x10];
            Array.Copy(new byte[] { 
                0xf8, 0x30, 6, 0, 0, 0, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70
             }, 0, destinationArray, 0, 0x10);
            Guid riid = new Guid(destinationArray);
            IConnectionPoint ppCP = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Same sequence as add_BeforeStoreRemove, but only the StoreAdd delegate is set on the new
        /// helper.
        /// </summary>
        public void add_StoreAdd(StoresEvents_12_StoreAddEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                StoresEvents_12_SinkHelper helper = new StoresEvents_12_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_StoreAddDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Unadvises the first helper whose StoreAdd delegate equals the handler, and releases the
        /// shared connection point if the list held only that helper.
        /// </summary>
        public void remove_StoreAdd(StoresEvents_12_StoreAddEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        StoresEvents_12_SinkHelper helper = (StoresEvents_12_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_StoreAddDelegate != null) && helper.m_StoreAddDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Releases the connection point only when the list held just this
                            // helper; otherwise the remaining helpers stay advised.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Only stores the container cast. The connection is made lazily by the first add.
        /// </summary>
        public StoresEvents_12_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }


        /// <summary>
        /// Runs finalization directly, then suppresses the garbage collector's own finalizer call.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }


    internal sealed partial class ReminderCollectionEvents_EventProvider : ReminderCollectionEvents_Event, IDisposable
    {
        /// <summary>
        /// Container from the constructor, queried by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Helpers for all six reminder events share this list. Each helper has exactly one
        /// delegate field set, by the add method that created it.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Shared connection point for every reminder event; its being null makes the next add run
        /// Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Adds a BeforeReminderShow handler through its own advised sink, locking the provider for
        /// the whole sequence.
        /// </summary>
        public void add_BeforeReminderShow(ReminderCollectionEvents_BeforeReminderShowEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                // Set after Advise, so a callback that comes before this line reaches a helper
                // with no delegate.
                helper.m_BeforeReminderShowDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Searches only the BeforeReminderShow field. Helpers for the other reminder events never
        /// match, even though they share the list.
        /// </summary>
        public void remove_BeforeReminderShow(ReminderCollectionEvents_BeforeReminderShowEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_BeforeReminderShowDelegate != null) && helper.m_BeforeReminderShowDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: three reminder helpers of different events give count 3, so
                            // removing one leaves two and the connection point stays.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Builds the reminder events IID from its 16 bytes, finds the matching connection point,
        /// and starts an empty helper list.
        /// </summary>
        private void Init()
        {
            byte[] destinationArray = new byte[0x10];
            Array.Copy(new byte[] { 
                0xb2, 0x30, 6, 0, 0, 0, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70
             }, 0, destinationArray, 0, 0x10);
            Guid riid = new Guid(destinationArray);
            IConnectionPoint ppCP = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Same add sequence, assigning the ReminderAdd field of the new helper.
        /// </summary>
        public void add_ReminderAdd(ReminderCollectionEvents_ReminderAddEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ReminderAddDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose ReminderAdd delegate equals the handler. With no list or
        /// no match, nothing changes.
        /// </summary>
        public void remove_ReminderAdd(ReminderCollectionEvents_ReminderAddEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ReminderAddDelegate != null) && helper.m_ReminderAddDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same add sequence, assigning the ReminderChange field of the new helper.
        /// </summary>
        public void add_ReminderChange(ReminderCollectionEvents_ReminderChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ReminderChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one ReminderChange registration, so a handler added twice needs two calls to be
        /// fully removed.
        /// </summary>
        public void remove_ReminderChange(ReminderCollectionEvents_ReminderChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ReminderChangeDelegate != null) && helper.m_ReminderChangeDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same add sequence, assigning the ReminderFire field of the new helper.
        /// </summary>
        public void add_ReminderFire(ReminderCollectionEvents_ReminderFireEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ReminderFireDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first matching ReminderFire helper, then breaks before the stale count could
        /// index past the shortened list.
        /// </summary>
        public void remove_ReminderFire(ReminderCollectionEvents_ReminderFireEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ReminderFireDelegate != null) && helper.m_ReminderFireDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same add sequence, assigning the ReminderRemove field of the new helper.
        /// </summary>
        public void add_ReminderRemove(ReminderCollectionEvents_ReminderRemoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_ReminderRemoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one ReminderRemove registration. If it was the only helper, the connection point
        /// is released and both fields are nulled.
        /// </summary>
        public void remove_ReminderRemove(ReminderCollectionEvents_ReminderRemoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_ReminderRemoveDelegate != null) && helper.m_ReminderRemoveDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same add sequence, assigning the Snooze field of the new helper.
        /// </summary>
        public void add_Snooze(ReminderCollectionEvents_SnoozeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                ReminderCollectionEvents_SinkHelper helper = new ReminderCollectionEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_SnoozeDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose Snooze delegate equals the handler, and disconnects
        /// entirely only when the list held that helper alone.
        /// </summary>
        public void remove_Snooze(ReminderCollectionEvents_SnoozeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        ReminderCollectionEvents_SinkHelper helper = (ReminderCollectionEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_SnoozeDelegate != null) && helper.m_SnoozeDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Keeps the container. No connection point is looked up until an add method runs.
        /// </summary>
        public ReminderCollectionEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }


        /// <summary>
        /// Runs the finalization step directly, then suppresses the garbage collector's finalizer
        /// so it does not run twice.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
