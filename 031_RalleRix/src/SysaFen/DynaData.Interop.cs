/*
 * Bridges COM connection-point events of a recordset source to .NET delegates. The provider wraps
 * the source's IConnectionPointContainer. The first handler added looks up one connection point,
 * and every add_ call then advises a fresh __CRecordset_SinkHelper that carries only that handler
 * plus the cookie returned by Advise. Each remove_ call finds the first helper holding an equal
 * delegate for its event and unadvises it by cookie. When the last helper goes, it releases the
 * connection point, so a later add starts over through Init. All add_ and remove_ calls lock on
 * the provider instance, which keeps the connection point and helper list changing together.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

#pragma warning disable 1591

namespace SysaFen
{
    internal sealed partial class __CRecordset_EventProvider : __CRecordset_Event, IDisposable
    {
        // Methods
        public __CRecordset_EventProvider(object RefObject)
        {
            // The cast throws InvalidCastException if RefObject is not a connection-point
            // container; nothing is looked up or advised until the first handler is added.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) RefObject;
        }

        /// <summary>
        /// Each call advises its own sink, so adding the same handler twice yields two helpers, two
        /// cookies and two separate connections.
        /// </summary>
        public void add_FetchComplete(__CRecordset_FetchCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // The connection point and helper list are null together before the first add and
                // after the last remove, so this test also decides whether the list must be
                // created.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                // One helper per handler: the other three delegate fields stay null, so the
                // source's other callbacks on this sink do nothing.
                __CRecordset_SinkHelper sinkHelper = new __CRecordset_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                // The delegate is set after Advise; a FetchComplete callback arriving in between
                // finds the field still null and is skipped by the helper's null check.
                sinkHelper.m_FetchCompleteDelegate = handler;
                // The cookie is stored before the helper joins the list, so any remove_ that finds
                // it can Unadvise with the right value.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void add_FetchProgress(__CRecordset_FetchProgressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CRecordset_SinkHelper sinkHelper = new __CRecordset_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_FetchProgressDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void add_FieldsResetted(__CRecordset_FieldsResettedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CRecordset_SinkHelper sinkHelper = new __CRecordset_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_FieldsResettedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void add_InitialFetchComplete(__CRecordset_InitialFetchCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CRecordset_SinkHelper sinkHelper = new __CRecordset_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_InitialFetchCompleteDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Hands both fields by reference to the shared RalleRix.EventProviderSinks.Release
        /// routine, which lets it reset them on this instance.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Called only under the lock and only while m_ConnectionPoint is null; the list it
        /// replaces is then already null, because remove_ nulls both fields together.
        /// </summary>
        private void Init()
        {
            IConnectionPoint sink = null;
            // Interface ID passed to FindConnectionPoint to select which of the container's event
            // interfaces the returned connection point serves.
            Guid riid = new Guid(new byte[] { 0xfd, 0x9b, 0x86, 0x42, 0xe2, 0x8a, 70, 0x48, 0xac, 7, 0x62, 0xda, 0x12, 0x67, 0x44, 0xe0 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out sink);
            this.m_ConnectionPoint = sink;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Removes at most one registration: the first helper, in insertion order, whose
        /// FetchComplete delegate equals handler; a handler added twice needs two calls.
        /// </summary>
        public void remove_FetchComplete(__CRecordset_FetchCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null when no handler has been added yet or the last one was removed, in which
                // case the call does nothing.
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CRecordset_SinkHelper helper = (__CRecordset_SinkHelper) this.m_aEventSinkHelpers[index];
                            // A null handler never matches, because helpers with an unset
                            // FetchComplete delegate, including those registered for other events,
                            // are skipped before Equals, and a set delegate never equals null.
                            if ((helper.m_FetchCompleteDelegate != null) && helper.m_FetchCompleteDelegate.Equals(handler))
                            {
                                // The helper leaves the list before Unadvise, and the loop breaks
                                // right after, so the count read before removal is never used to
                                // index the shrunk list.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count was read before RemoveAt, so count <= 1 means the removed
                                // helper was the only one: with one entry count is 1, the
                                // connection point is released and both fields return to null, so
                                // the next add_ runs Init again.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            // Example: with helpers [progress h1, complete h2] and handler h2,
                            // index 0 fails the test and index 1 matches and is removed; count was
                            // 2, so the connection point stays.
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void remove_FetchProgress(__CRecordset_FetchProgressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CRecordset_SinkHelper helper = (__CRecordset_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_FetchProgressDelegate != null) && helper.m_FetchProgressDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void remove_FieldsResetted(__CRecordset_FieldsResettedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CRecordset_SinkHelper helper = (__CRecordset_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_FieldsResettedDelegate != null) && helper.m_FieldsResettedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void remove_InitialFetchComplete(__CRecordset_InitialFetchCompleteEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CRecordset_SinkHelper helper = (__CRecordset_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_InitialFetchCompleteDelegate != null) && helper.m_InitialFetchCompleteDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
                            }
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        // Fields
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Sink helpers in the order they were advised, one per added handler of any event; created
        /// by Init and set to null together with the connection point.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Kept for the object's lifetime so Init can look the connection point up again after it
        /// has been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Explicit interface events route += and -= on __CRecordset_Event to the add_ and remove_
        /// methods above; callers reach them only through the interface type.
        /// </summary>
        event __CRecordset_InitialFetchCompleteEventHandler __CRecordset_Event.InitialFetchComplete { add { add_InitialFetchComplete(value); } remove { remove_InitialFetchComplete(value); } }
        event __CRecordset_FetchProgressEventHandler __CRecordset_Event.FetchProgress { add { add_FetchProgress(value); } remove { remove_FetchProgress(value); } }
        event __CRecordset_FetchCompleteEventHandler __CRecordset_Event.FetchComplete { add { add_FetchComplete(value); } remove { remove_FetchComplete(value); } }
        event __CRecordset_FieldsResettedEventHandler __CRecordset_Event.FieldsResetted { add { add_FieldsResetted(value); } remove { remove_FieldsResetted(value); } }
    }

    /// <summary>
    /// ClassInterfaceType.None exposes only the implemented interfaces to COM, and FHidden marks
    /// the type as hidden in the type library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CRecordset_SinkHelper : __CRecordset
    {
        // Methods
        internal __CRecordset_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_InitialFetchCompleteDelegate = null;
            this.m_FetchProgressDelegate = null;
            this.m_FetchCompleteDelegate = null;
            this.m_FieldsResettedDelegate = null;
        }

        /// <summary>
        /// Invoked by the event source through the advised sink; forwards only when this helper was
        /// created for FetchComplete.
        /// </summary>
        public void FetchComplete()
        {
            if (this.m_FetchCompleteDelegate != null)
            {
                this.m_FetchCompleteDelegate();
            }
        }

        /// <summary>
        /// Current and Maximum are passed through unchanged to the handler.
        /// </summary>
        public void FetchProgress(int Current, int Maximum)
        {
            if (this.m_FetchProgressDelegate != null)
            {
                this.m_FetchProgressDelegate(Current, Maximum);
            }
        }

        public void FieldsResetted()
        {
            if (this.m_FieldsResettedDelegate != null)
            {
                this.m_FieldsResettedDelegate();
            }
        }

        public void InitialFetchComplete()
        {
            if (this.m_InitialFetchCompleteDelegate != null)
            {
                this.m_InitialFetchCompleteDelegate();
            }
        }

        // Fields
        public __CRecordset_FetchCompleteEventHandler m_FetchCompleteDelegate;
        public __CRecordset_FetchProgressEventHandler m_FetchProgressDelegate;
        public __CRecordset_FieldsResettedEventHandler m_FieldsResettedDelegate;
        public __CRecordset_InitialFetchCompleteEventHandler m_InitialFetchCompleteDelegate;
        /// <summary>
        /// Cookie from IConnectionPoint.Advise identifying this sink's connection; remove_ passes
        /// it to Unadvise.
        /// </summary>
        public int m_dwCookie;
    }
}
