/*
 * Exposes the COM AttachmentsChange notification as a .NET event. Each subscription creates a
 * sink, advises it on the connection point and records it with its cookie, and the sink calls the
 * subscriber when COM fires. The connection point is looked up lazily when the first handler is
 * added. It is released when the last handler is removed, which resets the provider to its
 * starting state. A lock on the provider instance serializes subscribing and unsubscribing.
 */
namespace RalleRix
{
    #region SinkHelper
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __CAttachHandler_SinkHelper : __CAttachHandler
    {
        public __CAttachHandler_AttachmentsChangeEventHandler m_AttachmentsChangeDelegate;
        /// <summary>
        /// Identifies this sink's advise; remove hands it back to Unadvise.
        /// </summary>
        public int m_dwCookie;
        #region Stub
        #region IAttachHandler
        /// <summary>
        /// The callback carries no arguments. Reading the field once means a concurrent change
        /// cannot null it between the check and the call.
        /// </summary>
        public void AttachmentsChange() { var evt = m_AttachmentsChangeDelegate; if (evt != null) { evt();  return;} }
        #endregion
        #endregion
        internal __CAttachHandler_SinkHelper()
        {
            m_dwCookie = 0;
            m_AttachmentsChangeDelegate = null;
        }
    }
    #endregion SinkHelper
    #region __CAttachHandler_EventProvider
    sealed internal partial class __CAttachHandler_EventProvider : __CAttachHandler_Event, System.IDisposable
    {
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        System.Collections.ArrayList m_aEventSinkHelpers;
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only while m_ConnectionPoint is null. It asks the container for the connection
        /// point matching the IID in the bytes and starts a fresh list.
        /// </summary>
        private void Init()
        {
            // Get a -> IID <- for the default interface.
            System.Guid structGuid = new System.Guid(new byte[] { 254, 137, 77, 101, 143, 45, 87, 69, 172, 165, 84, 125, 82, 209, 84, 254 });

            // Request the connection point.

            System.Runtime.InteropServices.ComTypes.IConnectionPoint icpTemp = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref structGuid, out icpTemp);

            this.m_ConnectionPoint = icpTemp;

            // Create the cookies structure.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region __CAttachHandler Members
        #region IAttachHandler
        public event __CAttachHandler_AttachmentsChangeEventHandler AttachmentsChange
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if (this.m_ConnectionPoint == null)
                        this.Init();

                    __CAttachHandler_SinkHelper eventSink = new __CAttachHandler_SinkHelper();
                    int iCookie = 0;
                    // Advise runs before the sink is stored, so a failed Advise leaves no entry
                    // for remove to Unadvise.
                    this.m_ConnectionPoint.Advise(eventSink, out iCookie);
                    eventSink.m_dwCookie = iCookie;

                    // The handler is set after Advise returns. A callback arriving in between
                    // finds it null and does nothing.
                    eventSink.m_AttachmentsChangeDelegate = value;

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
                            __CAttachHandler_SinkHelper eventSink = (__CAttachHandler_SinkHelper)this.m_aEventSinkHelpers[iEventHelper];
                            {
                                // Matching uses Delegate.Equals (same target and method).
                                // Subscribing one handler twice gives two sinks, and removing it
                                // once drops just the first.
                                if ((eventSink.m_AttachmentsChangeDelegate != null) && eventSink.m_AttachmentsChangeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(iEventHelper);
                                    this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);

                                    // Compares the count taken before RemoveAt. With three sinks,
                                    // the third removal sees 1 and releases the connection point.
                                    if (iEventCount == 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }

                                    // Leaving after the first match also keeps the loop off the
                                    // shortened list.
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
        #endregion IAttachHandler
        #endregion __CAttachHandler Members

        /// <summary>
        /// Only stores the container; a container that does not implement IConnectionPointContainer
        /// fails the cast here.
        /// </summary>
        public __CAttachHandler_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // The connection point and the list are passed by ref so the shared release helper can
            // clear them.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion __CAttachHandler_EventProvider
}
