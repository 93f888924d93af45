/*
 * Pairs a COM sink for the results events with a provider that subscribes .NET handlers to it. The
 * provider finds the connection point when first needed, advises one new sink per added handler,
 * and keeps all sinks and their cookies in one shared list. When COM calls one of the sink's three
 * methods, the sink forwards the call to its delegate for that event, or does nothing if that
 * delegate is null. Removing the last sink of any kind releases the connection point, so the next
 * add reconnects.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>
    /// With no class interface generated, COM reaches the sink only through the events interface it
    /// implements; FHidden hides the class in type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class ResultsEvents_SinkHelper : ResultsEvents
    {
        /// <summary>
        /// Cookie returned by Advise; the provider reads it to unadvise this sink.
        /// </summary>
        public int m_dwCookie = 0;
        /// <summary>
        /// The provider's add accessors set exactly one of these three fields per sink; the rest
        /// stay null.
        /// </summary>
        public ResultsEvents_ItemAddEventHandler m_ItemAddDelegate = null;
        public ResultsEvents_ItemChangeEventHandler m_ItemChangeDelegate = null;
        public ResultsEvents_ItemRemoveEventHandler m_ItemRemoveDelegate = null;

        /// <summary>
        /// Internal, so only code in this assembly, such as the provider below, creates sinks.
        /// </summary>
        internal ResultsEvents_SinkHelper()
        {
        }

        /// <summary>
        /// Each advised sink can receive ItemAdd calls, but only sinks made by add_ItemAdd have
        /// this field set and forward the item. An event that arrives after Advise but before the
        /// provider stores the handler is dropped here.
        /// </summary>
        public void ItemAdd(object Item)
        {
            if (m_ItemAddDelegate != null) { m_ItemAddDelegate(Item); return; }
            return;
        }
        /// <summary>
        /// Forwards the changed item only when this sink was created for ItemChange.
        /// </summary>
        public void ItemChange(object Item)
        {
            if (m_ItemChangeDelegate != null) { m_ItemChangeDelegate(Item); return; }
            return;
        }
        /// <summary>
        /// Takes no item, unlike the other two events, so the handler is invoked with no arguments.
        /// </summary>
        public void ItemRemove()
        {
            if (m_ItemRemoveDelegate != null) { m_ItemRemoveDelegate(); return; }
            return;
        }
    }


    internal sealed partial class ResultsEvents_EventProvider : ResultsEvents_Event, IDisposable
    {
        /// <summary>
        /// Same layout as the category provider: a container from the constructor, a shared sink
        /// list, and a connection point that is null while unconnected.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only while no point is held. It fetches the point for the fixed interface GUID and
        /// starts an empty list; if the lookup throws, both fields stay null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid guid = new Guid(0x6300d, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Advises a new sink per call and records its cookie and handler, so duplicate handlers
        /// yield duplicate sinks.
        /// </summary>
        public void add_ItemAdd(ResultsEvents_ItemAddEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                ResultsEvents_SinkHelper EventSink = new ResultsEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_ItemAddDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first sink, in add order, whose ItemAdd field equals handler. An unknown or
        /// null handler does nothing.
        /// </summary>
        public void remove_ItemAdd(ResultsEvents_ItemAddEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int n2 = m_aEventSinkHelpers.Count;
                    int n1 = 0;
                    if (n1 < n2)
                    {
                        do
                        {
                            ResultsEvents_SinkHelper sink = (ResultsEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_ItemAddDelegate != null)
                                if (sink.m_ItemAddDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Example: with one ItemAdd sink and one ItemRemove sink, n2
                                    // is 2, so this break keeps the connection. Only removing the
                                    // last remaining sink releases it.
                                    if (n2 > 1) break; // {{ Exit do-while }}
                                    // Releases the COM reference and nulls both fields, so the
                                    // next add runs Init again.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                            n1 = n1 + 1;
                        }
                        while (!(n1 >= n2));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an ItemChange subscription as its own advised sink.
        /// </summary>
        public void add_ItemChange(ResultsEvents_ItemChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                ResultsEvents_SinkHelper EventSink = new ResultsEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_ItemChangeDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same rules as remove_ItemAdd, matching on the ItemChange field.
        /// </summary>
        public void remove_ItemChange(ResultsEvents_ItemChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int n2 = m_aEventSinkHelpers.Count;
                    int n1 = 0;
                    if (n1 < n2)
                    {
                        do
                        {
                            ResultsEvents_SinkHelper sink = (ResultsEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_ItemChangeDelegate != null)
                                if (sink.m_ItemChangeDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    if (n2 > 1) break; // {{ Exit do-while }}
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                            n1 = n1 + 1;
                        }
                        while (!(n1 >= n2));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Adds an ItemRemove subscription as its own advised sink.
        /// </summary>
        public void add_ItemRemove(ResultsEvents_ItemRemoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                ResultsEvents_SinkHelper EventSink = new ResultsEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_ItemRemoveDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same rules as remove_ItemAdd, matching on the ItemRemove field.
        /// </summary>
        public void remove_ItemRemove(ResultsEvents_ItemRemoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int n2 = m_aEventSinkHelpers.Count;
                    int n1 = 0;
                    if (n1 < n2)
                    {
                        do
                        {
                            ResultsEvents_SinkHelper sink = (ResultsEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_ItemRemoveDelegate != null)
                                if (sink.m_ItemRemoveDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    if (n2 > 1) break; // {{ Exit do-while }}
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                            n1 = n1 + 1;
                        }
                        while (!(n1 >= n2));
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Throws InvalidCastException if the object is not a connection-point container. Nothing
        /// is connected until the first add.
        /// </summary>
        public ResultsEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        /// <summary>
        /// Invokes Finalize through reflection, then suppresses finalization so it is not called
        /// again by the garbage collector.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
