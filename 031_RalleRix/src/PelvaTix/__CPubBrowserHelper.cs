/*
 * Bridges a COM connection point to .NET events. The provider finds the connection point lazily,
 * and each subscription creates its own sink object, which is advised with the connection point
 * and forwards the matching callback to one stored delegate. The provider keeps every live sink in
 * a list together with the cookie returned by Advise, so a removal can Unadvise exactly that sink.
 * All add and remove calls lock on the provider instance. Once the last sink is removed, the
 * connection point is released and the next add starts over from Init.
 */
namespace PelvaTix
{
    using System;
    using System.Runtime;
    using System.Collections;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// With no class interface generated, COM callers see only the implemented event interface, and
    /// each of its methods below forwards to one optional delegate.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CPubBrowserHelper_SinkHelper : __CPubBrowserHelper
    {
        /// <summary>
        /// The provider sets at most one of these two delegate fields in a given sink, because each
        /// add call makes a fresh sink; the other field stays null and its callback does nothing.
        /// </summary>
        public __CPubBrowserHelper_DisplayBrowserEventHandler m_DisplayBrowserDelegate;
        public __CPubBrowserHelper_DisplayVideoEventHandler m_DisplayVideoDelegate;
        public int m_dwCookie;
        
        
        /// <summary>
        /// The null check matters for two reasons: a callback may arrive after Advise but before
        /// the provider stores the delegate, and a sink made for the video event receives this call
        /// too.
        /// </summary>
        public void DisplayBrowser()
        {
            if ((m_DisplayBrowserDelegate != null))
            {
                m_DisplayBrowserDelegate();
            }
        }
        
        public void DisplayVideo()
        {
            if ((m_DisplayVideoDelegate != null))
            {
                m_DisplayVideoDelegate();
            }
        }
        
        internal __CPubBrowserHelper_SinkHelper()
        {
            m_dwCookie = 0;
            m_DisplayBrowserDelegate = null;
            m_DisplayVideoDelegate = null;
        }
    }

    internal sealed partial class __CPubBrowserHelper_EventProvider : __CPubBrowserHelper_Event, IDisposable
    {
        
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the sinks in subscription order; it is null until the first add and becomes null
        /// again after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Doubles as the initialised flag, because the add methods call Init whenever it is null.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs under the provider lock, called from the add methods. It builds the Guid of the
        /// outgoing interface from 16 fixed bytes, asks the container for that connection point and
        /// starts a new empty sink list.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pCP = null;
            byte[] aBytes = new byte[] {
                    31,
                    60,
                    213,
                    192,
                    165,
                    187,
                    57,
                    70,
                    138,
                    76,
                    140,
                    75,
                    4,
                    184,
                    46,
                    231};
            Guid tmpRef = new Guid(aBytes);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpRef, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        public void add_DisplayBrowser(__CPubBrowserHelper_DisplayBrowserEventHandler handler)
        {
            // Locks on the provider instance itself, so adds and removes for both events are
            // serialised against each other.
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CPubBrowserHelper_SinkHelper aSinkHelper = new __CPubBrowserHelper_SinkHelper();
                int aCookie = 0;
                // Advise runs before the delegate is stored and before the sink joins the list; if
                // it throws, the finally still releases the lock and the list is left unchanged.
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_DisplayBrowserDelegate = handler;
                // Adding the same handler twice creates two sinks, so it runs twice per callback
                // until it is removed twice.
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds the first sink whose delegate for this event equals handler, then unadvises it.
        /// Sinks made for other events have a null field here and are skipped. A delegate that was
        /// never added is ignored.
        /// </summary>
        public void remove_DisplayBrowser(__CPubBrowserHelper_DisplayBrowserEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                // A null list means nothing was added or the last sink was already removed, so the
                // call returns without touching the connection point.
                if ((this.m_aEventSinkHelpers != null))
                {
                    int aCount = this.m_aEventSinkHelpers.Count;
                    int aIndex = 0;
                    if ((0 < aCount))
                    {
                        do
                        {
                            __CPubBrowserHelper_SinkHelper anItem = ((__CPubBrowserHelper_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_DisplayBrowserDelegate != null) 
                                        && anItem.m_DisplayBrowserDelegate.Equals(handler)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(aIndex);
                                this.m_ConnectionPoint.Unadvise(anItem.m_dwCookie);
                                // aCount is the size before RemoveAt. Example: with three sinks
                                // and a match at index 1, aCount is 3, so the entry is removed and
                                // unadvised and the loop stops with two sinks left. The code below
                                // runs only when aCount was 1.
                                if ((1 < aCount))
                                {
                                    break;
                                }
                                // Releases the wrapper for the connection point and clears both
                                // fields, so the next add goes through Init again.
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

        public void add_DisplayVideo(__CPubBrowserHelper_DisplayVideoEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                __CPubBrowserHelper_SinkHelper aSinkHelper = new __CPubBrowserHelper_SinkHelper();
                int aCookie = 0;
                this.m_ConnectionPoint.Advise(aSinkHelper, out aCookie);
                aSinkHelper.m_dwCookie = aCookie;
                aSinkHelper.m_DisplayVideoDelegate = handler;
                this.m_aEventSinkHelpers.Add(aSinkHelper);
            }finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Uses the same search as the browser removal but on the video delegate; every sink made
        /// by add_DisplayBrowser has a null video field and is skipped.
        /// </summary>
        public void remove_DisplayVideo(__CPubBrowserHelper_DisplayVideoEventHandler handler)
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
                            __CPubBrowserHelper_SinkHelper anItem = ((__CPubBrowserHelper_SinkHelper)(this.m_aEventSinkHelpers[aIndex]));
                            if (((anItem.m_DisplayVideoDelegate != null) 
                                        && anItem.m_DisplayVideoDelegate.Equals(handler)))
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
        /// No connection point is looked up here; that waits for the first add. An argument that is
        /// not an IConnectionPointContainer throws InvalidCastException at this cast.
        /// </summary>
        public __CPubBrowserHelper_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        public void Dispose()
        {
            // Passes the connection point and the sink list to a shared helper by reference, so
            // that helper can reset both fields.
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            System.GC.SuppressFinalize(this);
        }
        /// <summary>
        /// These explicit interface events route += and -= on the event interface to the add and
        /// remove methods above.
        /// </summary>
        event __CPubBrowserHelper_DisplayBrowserEventHandler __CPubBrowserHelper_Event.DisplayBrowser { add { add_DisplayBrowser(value); } remove { remove_DisplayBrowser(value); } }
        event __CPubBrowserHelper_DisplayVideoEventHandler __CPubBrowserHelper_Event.DisplayVideo { add { add_DisplayVideo(value); } remove { remove_DisplayVideo(value); } }
    }
}
