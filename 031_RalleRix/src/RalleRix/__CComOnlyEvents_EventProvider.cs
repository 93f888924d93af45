/*
 * Offers RequestSelectCompanyForm, raised by a COM source, as a .NET event. Adding a handler
 * advises a new sink object on the connection point and keeps it with its cookie in a list.
 * Removing a handler unadvises its sink. When no sinks remain, the connection point is released
 * and the list set to null, and the next add finds the connection point afresh. Both accessors run
 * under a lock on the provider, so the list and connection point change one step at a time.
 */
namespace RalleRix
{
    #region SinkHelper
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __CComOnlyEvents_SinkHelper : __CComOnlyEvents
    {
        public __CComOnlyEvents_RequestSelectCompanyFormEventHandler m_RequestSelectCompanyFormDelegate;
        /// <summary>
        /// Advise cookie for this sink, used later to Unadvise it.
        /// </summary>
        public int m_dwCookie;
        #region Stub
        #region IComOnlyEvents<ISelectCompany>
        /// <summary>
        /// The ISelectCompany reference is passed by ref, so a handler can set the object the COM
        /// caller receives. Without a handler, param0 comes back untouched.
        /// </summary>
        public void RequestSelectCompanyForm(ref ISelectCompany param0) { var evt = m_RequestSelectCompanyFormDelegate; if (evt != null) { evt(ref param0);  return;} }
        #endregion
        #endregion
        internal __CComOnlyEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_RequestSelectCompanyFormDelegate = null;
        }
    }
    #endregion SinkHelper
    #region __CComOnlyEvents_EventProvider
    sealed internal partial class __CComOnlyEvents_EventProvider : __CComOnlyEvents_Event, System.IDisposable
    {
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        System.Collections.ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Gets the connection point for the interface whose IID the bytes encode and creates the
        /// empty sink list.
        /// </summary>
        private void Init()
        {
            // Get a -> IID <- for the default interface.
            System.Guid structGuid = new System.Guid(new byte[] { 20, 47, 113, 14, 158, 161, 180, 78, 183, 76, 219, 17, 140, 248, 168, 69 });

            // Request the connection point.

            System.Runtime.InteropServices.ComTypes.IConnectionPoint icpTemp = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref structGuid, out icpTemp);

            this.m_ConnectionPoint = icpTemp;

            // Create the cookies structure.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region __CComOnlyEvents Members
        #region IComOnlyEvents<ISelectCompany>
        public event __CComOnlyEvents_RequestSelectCompanyFormEventHandler RequestSelectCompanyForm
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // A null connection point marks either a provider that has never been used or
                    // one whose last handler was removed.
                    if (this.m_ConnectionPoint == null)
                        this.Init();

                    __CComOnlyEvents_SinkHelper eventSink = new __CComOnlyEvents_SinkHelper();
                    int iCookie = 0;
                    // The connection point must exist before Advise. If Advise throws, the sink is
                    // not stored, so remove never sees an unissued cookie.
                    this.m_ConnectionPoint.Advise(eventSink, out iCookie);
                    eventSink.m_dwCookie = iCookie;

                    eventSink.m_RequestSelectCompanyFormDelegate = value;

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
                            __CComOnlyEvents_SinkHelper eventSink = (__CComOnlyEvents_SinkHelper)this.m_aEventSinkHelpers[iEventHelper];
                            {
                                // Delegate.Equals matches same target and method. A handler added
                                // twice owns two sinks, and one remove detaches only the earlier.
                                if ((eventSink.m_RequestSelectCompanyFormDelegate != null) && eventSink.m_RequestSelectCompanyFormDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(iEventHelper);
                                    this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);

                                    // iEventCount was read before RemoveAt, so 1 here means the
                                    // list just became empty. With sinks A and B, removing A keeps
                                    // the connection point and removing B releases it.
                                    if (iEventCount == 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }

                                    // One remove call detaches at most one sink.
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
        #endregion IComOnlyEvents<ISelectCompany>
        #endregion __CComOnlyEvents Members

        /// <summary>
        /// Casting here makes a wrong container fail at construction; the connection point itself
        /// is fetched only on the first add.
        /// </summary>
        public __CComOnlyEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // The fields are passed by ref so the shared helper can release and reset them.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion __CComOnlyEvents_EventProvider
}
