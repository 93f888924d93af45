/*
 * Turns a COM connection point into the .NET event CanExecuteAction: every added handler gets its
 * own sink object, advised on the connection point, which passes the COM call on to that handler.
 * The connection point is looked up on the first add. Live sinks and their cookies are kept in a
 * list, and remove unadvises the matching sink. After the last sink goes, the connection point is
 * released and the list dropped, so the next add looks it up again. Add and remove lock the
 * provider instance.
 */
namespace RalleRix
{
    #region SinkHelper
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __CActions_SinkHelper : __CActions
    {
        public __CActions_CanExecuteActionEventHandler m_CanExecuteActionDelegate;
        /// <summary>
        /// Cookie from Advise; Unadvise needs it to detach this sink.
        /// </summary>
        public int m_dwCookie;
        #region Stub
        #region IActions
        /// <summary>
        /// The local copy keeps the null check and the call on one delegate. Ref values the handler
        /// sets go back to the COM caller.
        /// </summary>
        public void CanExecuteAction(IAction param0, bool param1, ref bool param2, ref bool param3) { var evt = m_CanExecuteActionDelegate; if (evt != null) { evt(param0, param1, ref param2, ref param3);  return;} }
        #endregion
        #endregion
        internal __CActions_SinkHelper()
        {
            m_dwCookie = 0;
            m_CanExecuteActionDelegate = null;
        }
    }
    #endregion SinkHelper
    #region __CActions_EventProvider
    sealed internal partial class __CActions_EventProvider : __CActions_Event, System.IDisposable
    {
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        System.Collections.ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for the interface whose IID the bytes encode and starts an
        /// empty sink list.
        /// </summary>
        private void Init()
        {
            // Get a -> IID <- for the default interface.
            System.Guid structGuid = new System.Guid(new byte[] { 69, 219, 61, 27, 74, 168, 62, 69, 135, 44, 92, 113, 99, 143, 120, 226 });

            // Request the connection point.

            System.Runtime.InteropServices.ComTypes.IConnectionPoint icpTemp = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref structGuid, out icpTemp);

            this.m_ConnectionPoint = icpTemp;

            // Create the cookies structure.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region __CActions Members
        #region IActions
        public event __CActions_CanExecuteActionEventHandler CanExecuteAction
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();

                    __CActions_SinkHelper eventSink = new __CActions_SinkHelper();
                    int iCookie = 0;
                    // If Advise throws, the sink never reaches the list, so remove cannot Unadvise
                    // a cookie that was never issued.
                    this.m_ConnectionPoint.Advise(eventSink, out iCookie);
                    eventSink.m_dwCookie = iCookie;

                    eventSink.m_CanExecuteActionDelegate = value;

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
                            __CActions_SinkHelper eventSink = (__CActions_SinkHelper)this.m_aEventSinkHelpers[iEventHelper];
                            {
                                // Delegate.Equals compares target and method, so a handler added
                                // twice has two sinks, and one remove detaches only the first of
                                // them.
                                if ((eventSink.m_CanExecuteActionDelegate != null) && eventSink.m_CanExecuteActionDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(iEventHelper);
                                    this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);

                                    // iEventCount is the count before RemoveAt, so 1 means the
                                    // list is now empty. Add A, add B, remove A (2, kept), remove
                                    // B (1, released).
                                    if (iEventCount == 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }

                                    // Only one sink is removed per call.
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
        #endregion IActions
        #endregion __CActions Members

        /// <summary>
        /// Throws InvalidCastException here if container is not an IConnectionPointContainer.
        /// Nothing is requested until the first add.
        /// </summary>
        public __CActions_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // Both fields go by ref so the shared helper can reset them.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion __CActions_EventProvider
}
