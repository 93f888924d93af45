/*
 * Exposes the events of a COM time-zone control as .NET add/remove accessors over one COM
 * connection point on the wrapped container. Each add_ accessor looks up the connection point on
 * first use, creates a new sink helper, subscribes it with Advise, and stores the cookie and
 * handler in that sink before appending it to a shared list. Each remove_ accessor finds the first
 * sink holding an equal delegate for its event, removes it from the list and calls Unadvise.
 * Removing the last sink releases the connection point and resets both fields to null, so the next
 * add runs Init again.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook 
{ 
    internal sealed partial class OlkTimeZoneControlEvents_EventProvider : Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_Event, IDisposable
    {
        /// <summary>
        /// Subscribed sink helpers for all event kinds together; null before the first add and
        /// again after the last remove.
        /// </summary>
        private ArrayList        m_aEventSinkHelpers   = null;
        /// <summary>
        /// Found by Init; a null value here is what makes the next add_ call run Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint     = null;
        /// <summary>
        /// Set once by the constructor and read only by Init.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer = null;
    
        /// <summary>
        /// Needs m_ConnectionPointContainer set by the constructor; it is called from an add_
        /// accessor, under the lock, whenever m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmpConnectionPoint = null;
            // The GUID built from these bytes is the interface ID passed to FindConnectionPoint;
            // changing any byte asks the container for a different connection point.
            Guid tmpGuid = new Guid(new Byte[]{
                                                      0x68, 0x73, 0x06, 0x00, 0x00, 0x00, 0x00, 0x00, 
                                                      0xC0, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x46});
            // The GUID goes in by ref and the found point comes back through the out variable.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmpConnectionPoint);
            m_ConnectionPoint = tmpConnectionPoint;
            // The list is created together with the connection point, so both stay non-null until
            // the last remove resets them.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The container is cast straight to IConnectionPointContainer, so an object that does not
        /// implement it throws InvalidCastException here; no COM call is made until the first add.
        /// </summary>
        public OlkTimeZoneControlEvents_EventProvider(Object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        /// <summary>
        /// Each call creates its own sink and its own Advise subscription, so adding the same
        /// handler twice gives two sinks and two subscriptions, and it needs two removes.
        /// </summary>
        public void add_Click(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ClickEventHandler handler)
        {   
            // Locking on the instance serializes this accessor with the other add_ and remove_
            // accessors of the same provider.
            lock (this)
            {
                // Lazy setup: the lookup happens on the first add, or again on the first add after
                // the last remove released the point.
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                // If Advise throws, the sink is never added to the list, so no entry is left
                // behind for a later remove.
                m_ConnectionPoint.Advise(eventSink, out cookie);
                // The cookie is kept on the sink because remove_Click passes it to Unadvise to end
                // this exact subscription.
                eventSink.m_dwCookie = cookie;
                eventSink.m_ClickDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one subscription for the handler; if it was added more than once, only the earliest
        /// remaining sink holding an equal delegate is removed per call.
        /// </summary>
        public void remove_Click(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ClickEventHandler handler)
        {   
            lock (this)
            {
                // A null list means nothing was added yet or everything was already removed; the
                // call then does nothing.
                if (m_aEventSinkHelpers == null)
                    return; 

                // count is read before any removal and compared with 1 below to tell whether the
                // sink being removed is the last one in the list.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    // Delegate Equals compares target and method, so a new delegate for the same
                    // method on the same object still matches; only sinks whose Click delegate is
                    // set can match.
                    if (eventSink.m_ClickDelegate != null && eventSink.m_ClickDelegate.Equals(handler))
                    {
                        // The sink leaves the list before Unadvise; the loop then breaks, so the
                        // indexes shifted by RemoveAt are never read.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        // Example: with one sink tracked, count is 1, so after removing it the
                        // connection point is released and both fields become null; with three
                        // sinks, count is 3 and the point stays open for the other two.
                        if (count == 1)
                        {
                            // ReleaseComObject drops the runtime wrapper's reference to the
                            // connection point before the field is cleared.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Stops after the first match; when nothing matches, the loop runs to
                        // count and nothing changes.
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Same steps as add_Click, but the handler is stored in m_DoubleClickDelegate, the field
        /// remove_DoubleClick compares against.
        /// </summary>
        public void add_DoubleClick(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DoubleClickEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                // Advise registers the new sink with the COM object and returns a cookie that
                // identifies only this subscription.
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_DoubleClickDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Searches the shared list for the first sink whose m_DoubleClickDelegate equals the
        /// handler; sinks added for other events do not match here.
        /// </summary>
        public void remove_DoubleClick(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DoubleClickEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_DoubleClickDelegate != null && eventSink.m_DoubleClickDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        // count still holds the size before RemoveAt, so 1 means the list is now
                        // empty.
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a separate MouseDown subscription; the handler is stored on its own sink rather
        /// than combined with earlier handlers.
        /// </summary>
        public void add_MouseDown(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseDownEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_MouseDownDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removing a MouseDown handler that was never added leaves the list and connection point
        /// untouched.
        /// </summary>
        public void remove_MouseDown(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseDownEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_MouseDownDelegate != null && eventSink.m_MouseDownDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            // Released only when the last sink of any event kind goes, so a
                            // remaining Click sink keeps the point alive for MouseDown removal
                            // too.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a MouseMove subscription through the shared connection point, running Init first if
        /// none is open.
        /// </summary>
        public void add_MouseMove(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseMoveEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_MouseMoveDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one MouseMove subscription, using the cookie that add_MouseMove saved on the sink.
        /// </summary>
        public void remove_MouseMove(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseMoveEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_MouseMoveDelegate != null && eventSink.m_MouseMoveDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // Clearing the list as well as the point keeps the two null together,
                            // which the null checks in the add and remove accessors rely on.
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a MouseUp subscription; each handler added costs one Advise call on the COM side.
        /// </summary>
        public void add_MouseUp(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseUpEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_MouseUpDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removes the earliest sink holding an equal MouseUp delegate and unadvises it.
        /// </summary>
        public void remove_MouseUp(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseUpEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_MouseUpDelegate != null && eventSink.m_MouseUpDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds an Enter subscription; the sink is appended to the end of the list, after any sinks
        /// for other events.
        /// </summary>
        public void add_Enter(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_EnterEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_EnterDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removes one Enter subscription; a null handler never matches, since the test requires a
        /// non-null stored delegate.
        /// </summary>
        public void remove_Enter(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_EnterEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_EnterDelegate != null && eventSink.m_EnterDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds an Exit subscription, opening the connection point first if no sinks are currently
        /// tracked.
        /// </summary>
        public void add_Exit(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ExitEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ExitDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one Exit subscription and releases the connection point if that sink was the only
        /// one left.
        /// </summary>
        public void remove_Exit(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ExitEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_ExitDelegate != null && eventSink.m_ExitDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a KeyDown subscription; the cookie and handler are set on the sink before it enters
        /// the list.
        /// </summary>
        public void add_KeyDown(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyDownEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_KeyDownDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Finds the first sink whose m_KeyDownDelegate equals the handler, removes it and
        /// unadvises its cookie.
        /// </summary>
        public void remove_KeyDown(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyDownEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_KeyDownDelegate != null && eventSink.m_KeyDownDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a KeyPress subscription on its own sink and Advise cookie.
        /// </summary>
        public void add_KeyPress(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyPressEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_KeyPressDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one KeyPress subscription; with two equal handlers added, the first call removes
        /// the earlier sink and a second call removes the later one.
        /// </summary>
        public void remove_KeyPress(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyPressEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_KeyPressDelegate != null && eventSink.m_KeyPressDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a KeyUp subscription through the shared connection point.
        /// </summary>
        public void add_KeyUp(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyUpEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_KeyUpDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removes one KeyUp subscription; returns at once if the list is null.
        /// </summary>
        public void remove_KeyUp(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyUpEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_KeyUpDelegate != null && eventSink.m_KeyUpDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a Change subscription; Init runs only when m_ConnectionPoint is null.
        /// </summary>
        public void add_Change(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ChangeEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_ChangeDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one Change subscription, matched by delegate equality.
        /// </summary>
        public void remove_Change(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ChangeEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_ChangeDelegate != null && eventSink.m_ChangeDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a DropButtonClick subscription with its own sink and cookie.
        /// </summary>
        public void add_DropButtonClick(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DropButtonClickEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_DropButtonClickDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Removes the earliest DropButtonClick sink with an equal delegate and unadvises it.
        /// </summary>
        public void remove_DropButtonClick(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DropButtonClickEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_DropButtonClickDelegate != null && eventSink.m_DropButtonClickDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds an AfterUpdate subscription; the sink enters the list only after Advise has
        /// succeeded.
        /// </summary>
        public void add_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_AfterUpdateEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_AfterUpdateDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one AfterUpdate subscription; other sinks in the list are left alone.
        /// </summary>
        public void remove_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_AfterUpdateEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_AfterUpdateDelegate != null && eventSink.m_AfterUpdateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Adds a BeforeUpdate subscription on a new sink and a new Advise cookie.
        /// </summary>
        public void add_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_BeforeUpdateEventHandler handler)
        {   
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();

                Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = new Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper();
                Int32 cookie;
                m_ConnectionPoint.Advise(eventSink, out cookie);
                eventSink.m_dwCookie = cookie;
                eventSink.m_BeforeUpdateDelegate  = handler;
                m_aEventSinkHelpers.Add(eventSink);
            }
        }

        /// <summary>
        /// Ends one BeforeUpdate subscription and, if it was the last sink, releases the connection
        /// point.
        /// </summary>
        public void remove_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_BeforeUpdateEventHandler handler)
        {   
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return; 

                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper eventSink = (Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_SinkHelper)m_aEventSinkHelpers[index];
        
                    if (eventSink.m_BeforeUpdateDelegate != null && eventSink.m_BeforeUpdateDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                        
                        if (count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
    
        /// <summary>
        /// Calls Finalize directly, then GC.SuppressFinalize so the garbage collector does not run
        /// finalization for this object again.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
