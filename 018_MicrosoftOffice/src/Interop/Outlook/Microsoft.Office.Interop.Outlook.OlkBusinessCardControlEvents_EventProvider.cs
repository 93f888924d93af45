/*
 * Connects .NET event handlers for Click, DoubleClick, MouseDown, MouseMove and MouseUp to a COM
 * object's connection point. Each add_ call locks the provider, runs Init on first use to find the
 * connection point and create the helper list, then advises a new sink helper holding the handler
 * and records it with its cookie. Each remove_ call finds the first helper holding an equal
 * delegate, unadvises it, and when the list becomes empty releases the connection point. The
 * constructor must run first, because Init reads the container it stores.
 */
#pragma warning disable 1591

namespace Microsoft.Office.Interop.Outlook
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    
    internal sealed partial class OlkBusinessCardControlEvents_EventProvider : OlkBusinessCardControlEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init to look up the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by all five events and holds one sink helper per subscribed handler. It is null
        /// until Init runs and is set back to null once the last handler of any event is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected: the add_ methods call Init when they see null, and the remove_
        /// methods release it and reset it to null on the last removal.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Constructor for the OlkBusinessCardControlEvents_EventProvider object
        /// </summary>
        /// <param name="RCWBeingConnected">RCW on which we are going to QI for IConnectionPointContainer</param>
        public OlkBusinessCardControlEvents_EventProvider (Object RCWBeingConnected)
        {
            // Casting a runtime callable wrapper queries the COM object for the interface, so an
            // object without a connection point container fails here with InvalidCastException.
            m_ConnectionPointContainer = (IConnectionPointContainer)RCWBeingConnected;
        }
        
        private void Init ()
        {
            IConnectionPoint pCP = null;


            // Interface identifier passed to FindConnectionPoint, which selects the connection
            // point for this event interface.
            Guid g = new Guid(new byte[] { 
                                                (byte)0xEE,
                (byte)0x72,
                (byte)0x06,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0xC0,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x46
                                                                                                }
                                                ); 
            m_ConnectionPointContainer.FindConnectionPoint (ref g, out pCP);
            m_ConnectionPoint = pCP;
            // The list is created in the same step as the connection point, so after Init both are
            // non-null together.
            m_aEventSinkHelpers = new ArrayList();

        }
        
        public void add_Click (OlkBusinessCardControlEvents_ClickEventHandler Param0 )
        {
            // Locking on the instance makes add and remove calls run one at a time, so the list
            // and the connection point change together.
            System.Threading.Monitor.Enter(this);
            try
            {
                // Runs on the first subscription and again after the last handler was removed,
                // replacing the null list with a new empty one.
                if (m_ConnectionPoint == null)
                    Init ();
                // Each handler gets its own helper and its own connection, so adding the same
                // delegate twice advises two helpers and the handler runs twice per event.
                OlkBusinessCardControlEvents_SinkHelper pSinkHelper = new OlkBusinessCardControlEvents_SinkHelper();
                int dwCookie = 0;
                
                // Advise runs before the helper is stored, so if it throws the list is left
                // unchanged; the returned cookie is kept for the later Unadvise.
                m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_ClickDelegate =Param0;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_Click (OlkBusinessCardControlEvents_ClickEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed, so removing before any add, or after
                // everything was removed, does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    // The count is taken before RemoveAt, so it still includes the helper about to
                    // be removed.
                    Int32 cnt = m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < cnt; i++)
                    {
                        OlkBusinessCardControlEvents_SinkHelper pSink = (OlkBusinessCardControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // Delegate Equals compares target and method, so a new delegate built from
                        // the same method and instance matches. Helpers created for other events
                        // have a null Click delegate and are skipped.
                        if ((pSink.m_ClickDelegate != null) && (pSink.m_ClickDelegate.Equals(Param0) == true))
                        {
                            // The helper leaves the list before Unadvise, so it is gone from the
                            // list even if Unadvise throws.
                            m_aEventSinkHelpers.RemoveAt (i);
                            m_ConnectionPoint.Unadvise (pSink.m_dwCookie);
                            // Example: with one handler, cnt is 1, so the connection point is
                            // released and both fields become null, and the next add_ runs Init
                            // again. With two handlers, cnt is 2 and the connection stays open.
                            if (cnt <= 1)
                            {
                                Marshal.ReleaseComObject ( m_ConnectionPoint );
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Only the first match is removed. The loop must also stop here,
                            // because RemoveAt shifted the entries and cnt is now stale, so going
                            // on could index past the end.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_Click, but the new helper carries only the DoubleClick handler.
        /// </summary>
        public void add_DoubleClick (OlkBusinessCardControlEvents_DoubleClickEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init ();
                OlkBusinessCardControlEvents_SinkHelper pSinkHelper = new OlkBusinessCardControlEvents_SinkHelper();
                int dwCookie = 0;
                
                m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_DoubleClickDelegate =Param0;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_DoubleClick (OlkBusinessCardControlEvents_DoubleClickEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    Int32 cnt = m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < cnt; i++)
                    {
                        OlkBusinessCardControlEvents_SinkHelper pSink = (OlkBusinessCardControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_DoubleClickDelegate != null) && (pSink.m_DoubleClickDelegate.Equals(Param0) == true))
                        {
                            m_aEventSinkHelpers.RemoveAt (i);
                            m_ConnectionPoint.Unadvise (pSink.m_dwCookie);
                            // The count covers handlers of every event, so removing the last
                            // DoubleClick handler keeps the connection open while a handler for
                            // another event remains.
                            if (cnt <= 1)
                            {
                                Marshal.ReleaseComObject ( m_ConnectionPoint );
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_Click, but the new helper carries only the MouseDown handler.
        /// </summary>
        public void add_MouseDown (OlkBusinessCardControlEvents_MouseDownEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init ();
                OlkBusinessCardControlEvents_SinkHelper pSinkHelper = new OlkBusinessCardControlEvents_SinkHelper();
                int dwCookie = 0;
                
                m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_MouseDownDelegate =Param0;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_MouseDown (OlkBusinessCardControlEvents_MouseDownEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    Int32 cnt = m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < cnt; i++)
                    {
                        OlkBusinessCardControlEvents_SinkHelper pSink = (OlkBusinessCardControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        // A helper is matched only by its MouseDown delegate, so an equal delegate
                        // stored for another event is not removed.
                        if ((pSink.m_MouseDownDelegate != null) && (pSink.m_MouseDownDelegate.Equals(Param0) == true))
                        {
                            m_aEventSinkHelpers.RemoveAt (i);
                            m_ConnectionPoint.Unadvise (pSink.m_dwCookie);
                            if (cnt <= 1)
                            {
                                Marshal.ReleaseComObject ( m_ConnectionPoint );
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_Click, but the new helper carries only the MouseMove handler.
        /// </summary>
        public void add_MouseMove (OlkBusinessCardControlEvents_MouseMoveEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init ();
                OlkBusinessCardControlEvents_SinkHelper pSinkHelper = new OlkBusinessCardControlEvents_SinkHelper();
                int dwCookie = 0;
                
                m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_MouseMoveDelegate =Param0;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_MouseMove (OlkBusinessCardControlEvents_MouseMoveEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    Int32 cnt = m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < cnt; i++)
                    {
                        OlkBusinessCardControlEvents_SinkHelper pSink = (OlkBusinessCardControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_MouseMoveDelegate != null) && (pSink.m_MouseMoveDelegate.Equals(Param0) == true))
                        {
                            m_aEventSinkHelpers.RemoveAt (i);
                            m_ConnectionPoint.Unadvise (pSink.m_dwCookie);
                            if (cnt <= 1)
                            {
                                Marshal.ReleaseComObject ( m_ConnectionPoint );
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same steps as add_Click, but the new helper carries only the MouseUp handler.
        /// </summary>
        public void add_MouseUp (OlkBusinessCardControlEvents_MouseUpEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init ();
                OlkBusinessCardControlEvents_SinkHelper pSinkHelper = new OlkBusinessCardControlEvents_SinkHelper();
                int dwCookie = 0;
                
                m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);
                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_MouseUpDelegate =Param0;
                m_aEventSinkHelpers.Add(pSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_MouseUp (OlkBusinessCardControlEvents_MouseUpEventHandler Param0 )
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    Int32 cnt = m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < cnt; i++)
                    {
                        OlkBusinessCardControlEvents_SinkHelper pSink = (OlkBusinessCardControlEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if ((pSink.m_MouseUpDelegate != null) && (pSink.m_MouseUpDelegate.Equals(Param0) == true))
                        {
                            m_aEventSinkHelpers.RemoveAt (i);
                            m_ConnectionPoint.Unadvise (pSink.m_dwCookie);
                            // Example: one MouseUp handler and one Click handler give cnt 2, so
                            // removing the MouseUp handler keeps the connection for Click.
                            if (cnt <= 1)
                            {
                                Marshal.ReleaseComObject ( m_ConnectionPoint );
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void Dispose() 
        {
            // Passes true to Dispose(bool), then suppresses finalization so the finalizer does not
            // run this cleanup a second time.
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
