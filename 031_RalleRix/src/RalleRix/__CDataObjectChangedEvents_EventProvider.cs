/*
 * Wraps the COM Process notification as a .NET event. A subscription creates a sink that is
 * advised on the connection point, and the sink is kept with its cookie. The sink passes each
 * CDataObjectChangedEvent to the subscriber. The connection point is fetched on the first
 * subscription and released once the last sink is unadvised, returning the provider to its initial
 * state. Subscription changes lock the provider instance.
 */
namespace RalleRix
{
    #region SinkHelper
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __CDataObjectChangedEvents_SinkHelper : __CDataObjectChangedEvents
    {
        public __CDataObjectChangedEvents_ProcessEventHandler m_ProcessDelegate;
        /// <summary>
        /// Cookie from Advise that remove gives to Unadvise for this sink.
        /// </summary>
        public int m_dwCookie;
        #region Stub
        #region IDataObjectChangedEvents
        /// <summary>
        /// The event object is passed by value. The local copy of the delegate keeps the null check
        /// and the call on the same handler.
        /// </summary>
        public void Process(CDataObjectChangedEvent param0) { var evt = m_ProcessDelegate; if (evt != null) { evt(param0);  return;} }
        #endregion
        #endregion
        internal __CDataObjectChangedEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ProcessDelegate = null;
        }
    }
    #endregion SinkHelper
    #region __CDataObjectChangedEvents_EventProvider
    sealed internal partial class __CDataObjectChangedEvents_EventProvider : __CDataObjectChangedEvents_Event, System.IDisposable
    {
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        System.Collections.ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point for the IID built from the bytes and starts an empty list
        /// of sinks.
        /// </summary>
        private void Init()
        {
            // Get a -> IID <- for the default interface.
            System.Guid structGuid = new System.Guid(new byte[] { 198, 167, 31, 31, 83, 254, 101, 69, 150, 133, 176, 22, 36, 172, 86, 192 });

            // Request the connection point.

            System.Runtime.InteropServices.ComTypes.IConnectionPoint icpTemp = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref structGuid, out icpTemp);

            this.m_ConnectionPoint = icpTemp;

            // Create the cookies structure.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region __CDataObjectChangedEvents Members
        #region IDataObjectChangedEvents
        public event __CDataObjectChangedEvents_ProcessEventHandler Process
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();

                    __CDataObjectChangedEvents_SinkHelper eventSink = new __CDataObjectChangedEvents_SinkHelper();
                    int iCookie = 0;
                    // Advise precedes storing the sink, so a throwing Advise leaves nothing in the
                    // list for remove to detach.
                    this.m_ConnectionPoint.Advise(eventSink, out iCookie);
                    eventSink.m_dwCookie = iCookie;

                    // The handler is set only after Advise. A call arriving in between sees null
                    // and is ignored.
                    eventSink.m_ProcessDelegate = value;

                    this.m_aEventSinkHelpers.Add(eventSink);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int iEventHelper;
                        int iEventCount = this.m_aEventSinkHelpers.Count;
                        for (iEventHelper = 0; iEventHelper < iEventCount; iEventHelper++)
                        {
                            __CDataObjectChangedEvents_SinkHelper eventSink = (__CDataObjectChangedEvents_SinkHelper)this.m_aEventSinkHelpers[iEventHelper];
                            {
                                // Delegate.Equals compares target and method. A handler subscribed
                                // twice has two sinks, and removing it once detaches only the
                                // first.
                                if ((eventSink.m_ProcessDelegate != null) && eventSink.m_ProcessDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(iEventHelper);
                                    this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);

                                    // The count is taken before RemoveAt, so 1 means no sinks are
                                    // left. Add A, add B, remove A (2: kept), remove B (1:
                                    // connection point released).
                                    if (iEventCount == 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }

                                    // Breaking after a match removes one sink per call and avoids
                                    // indexing past the shortened list.
                                    break;
                                }
                            }
                        }
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        #endregion IDataObjectChangedEvents
        #endregion __CDataObjectChangedEvents Members

        /// <summary>
        /// A container lacking IConnectionPointContainer throws InvalidCastException here, before
        /// any event is added.
        /// </summary>
        public __CDataObjectChangedEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // Passing the fields by ref lets the shared helper release the sinks and clear them.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion __CDataObjectChangedEvents_EventProvider
}
