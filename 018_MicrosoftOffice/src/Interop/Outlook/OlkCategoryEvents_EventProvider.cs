/*
 * Exposes the COM source object's OlkCategoryEvents events as .NET add and remove accessors by
 * driving its connection point. Each add accessor runs Init if no connection point is held,
 * creates a new sink helper, advises it, and stores the returned cookie and the one handler on
 * that sink. It then appends the sink to a list shared by all eleven events. Each remove accessor
 * finds the first sink whose field for its event equals the handler and unadvises it by cookie. If
 * that was the last sink of any kind, it releases the connection point and clears the list, so a
 * later add connects again. Every accessor locks on the instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook
{
    internal sealed partial class OlkCategoryEvents_EventProvider : OlkCategoryEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor. Init asks it for the connection point, so it must stay
        /// usable for as long as handlers may be added.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Every sink advised through this provider, for all event kinds, in the order added. It is
        /// null before the first add and again after the last remove, and the remove accessors
        /// treat null as nothing to remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means not connected. The add accessors test this field, not the list, to decide
        /// whether Init must run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called under the instance lock by an add accessor when no connection point is held. It
        /// fetches the point for the interface identified by the fixed GUID and starts an empty
        /// sink list, so the point and the list are created together and later cleared together.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid guid = new Guid(0x672f5, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 0x46);
            // If this call throws, neither field below is assigned, so the provider stays
            // unconnected and the next add tries again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call advises a new sink. Adding the same handler twice therefore makes two sinks,
        /// and it takes two removes to take both off.
        /// </summary>
        public void add_Click(OlkCategoryEvents_ClickEventHandler handler)
        {
            // Locking on the instance serializes adds and removes of every event kind, so none
            // sees the list and connection point half updated.
            System.Threading.Monitor.Enter(this);
            try
            {
                // This is the first subscription, or the first since the last one was removed:
                // connect and create the list.
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                // If Advise throws, the sink is never stored, and the finally block still releases
                // the lock.
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                // Remove later passes this cookie to Unadvise to disconnect exactly this sink.
                EventSink.m_dwCookie = cookie;
                // Only the Click field is set on this sink. remove_Click matches only sinks whose
                // Click field is non-null, so sinks added for other events are never taken by it.
                EventSink.m_ClickDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes at most one sink: the first, in add order, whose Click delegate equals handler.
        /// A handler never added, a null handler, or a provider with no sinks leaves everything
        /// unchanged.
        /// </summary>
        public void remove_Click(OlkCategoryEvents_ClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // n2 is the count of all sinks before removal, for every event kind, not just
                    // Click sinks.
                    int n2 = m_aEventSinkHelpers.Count;
                    int n1 = 0;
                    // Guards the do-while so an empty list is never indexed.
                    if (n1 < n2)
                    {
                        do
                        {
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            // Sinks added for other events have a null Click field and are passed
                            // over.
                            if (sink.m_ClickDelegate != null)
                                if (sink.m_ClickDelegate.Equals(handler) == true)
                                {
                                    // The list entry goes before the Unadvise call, so if Unadvise
                                    // throws, the sink is already out of the list.
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Example: with one Click sink and one KeyDown sink, n2 is 2,
                                    // so removing Click stops here and the connection stays open
                                    // for KeyDown. Removing KeyDown later sees n2 of 1 and falls
                                    // through to the release below.
                                    if (n2 > 1) break; // {{ Exit do-while }}
                                    // The last sink is gone, so the connection point's COM
                                    // reference is released and both fields are nulled. The next
                                    // add then finds m_ConnectionPoint null and calls Init again.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                    break;
                                }
                            // No match at this index; the loop ends after index n2 - 1 without
                            // changing anything.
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
        /// Same steps as add_Click, but the handler goes into the DoubleClick field of a new sink
        /// with its own cookie.
        /// </summary>
        public void add_DoubleClick(OlkCategoryEvents_DoubleClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_DoubleClickDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search and release rules as remove_Click, matching only sinks whose DoubleClick
        /// field is set.
        /// </summary>
        public void remove_DoubleClick(OlkCategoryEvents_DoubleClickEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_DoubleClickDelegate != null)
                                if (sink.m_DoubleClickDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Example: if this DoubleClick sink was the only sink left, n2
                                    // is 1, so the code goes on to release the point.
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
        /// Adds one sink per call carrying only the MouseDown handler. Init runs first if the
        /// provider is unconnected.
        /// </summary>
        public void add_MouseDown(OlkCategoryEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                // The sink is advised before its delegate is stored, so for a short moment it is
                // connected with an empty MouseDown field.
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_MouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Takes off the first sink whose MouseDown field equals handler. A handler that matches
        /// nothing leaves the list and the connection untouched.
        /// </summary>
        public void remove_MouseDown(OlkCategoryEvents_MouseDownEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_MouseDownDelegate != null)
                                if (sink.m_MouseDownDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Other sinks, of any event kind, still need the connection,
                                    // so it is kept.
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
        /// Same pattern as the other add accessors; only the MouseMove field of the new sink is
        /// filled.
        /// </summary>
        public void add_MouseMove(OlkCategoryEvents_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_MouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one MouseMove subscription per call, in the order they were added.
        /// </summary>
        public void remove_MouseMove(OlkCategoryEvents_MouseMoveEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_MouseMoveDelegate != null)
                                if (sink.m_MouseMoveDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Break as soon as one match is removed. n1 is not advanced
                                    // past a shifted list, so no index is skipped or overrun.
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
        /// Advises a new sink for MouseUp and appends it to the shared list.
        /// </summary>
        public void add_MouseUp(OlkCategoryEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_MouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search and release rules as remove_Click, using the MouseUp field.
        /// </summary>
        public void remove_MouseUp(OlkCategoryEvents_MouseUpEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_MouseUpDelegate != null)
                                if (sink.m_MouseUpDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Example: three sinks of mixed kinds give n2 of 3, so
                                    // removing the MouseUp one keeps the connection and leaves two
                                    // sinks.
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
        /// Adds an Enter subscription as its own sink, with its own cookie.
        /// </summary>
        public void add_Enter(OlkCategoryEvents_EnterEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_EnterDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first sink whose Enter field equals handler. When it was the only sink of
        /// any kind, this also disconnects.
        /// </summary>
        public void remove_Enter(OlkCategoryEvents_EnterEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_EnterDelegate != null)
                                if (sink.m_EnterDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    if (n2 > 1) break; // {{ Exit do-while }}
                                    // Releasing here and nulling the list means the next add of
                                    // any event starts with Init and a fresh list.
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
        /// Adds an Exit subscription as a new advised sink.
        /// </summary>
        public void add_Exit(OlkCategoryEvents_ExitEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_ExitDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same rules as the other remove accessors, matching on the Exit field.
        /// </summary>
        public void remove_Exit(OlkCategoryEvents_ExitEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_ExitDelegate != null)
                                if (sink.m_ExitDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Other sinks remain, so the connection point stays open.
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
        /// Adds a KeyDown subscription. The connection is made on first use and shared by all event
        /// kinds.
        /// </summary>
        public void add_KeyDown(OlkCategoryEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_KeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes one KeyDown sink whose delegate equals handler. A provider with a null list
        /// returns at once.
        /// </summary>
        public void remove_KeyDown(OlkCategoryEvents_KeyDownEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_KeyDownDelegate != null)
                                if (sink.m_KeyDownDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // n2 counts every sink, so a KeyDown removal keeps the
                                    // connection whenever a sink of any other event remains.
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
        /// Adds a KeyPress subscription as a new advised sink.
        /// </summary>
        public void add_KeyPress(OlkCategoryEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_KeyPressDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search and release rules as remove_Click, matching on the KeyPress field.
        /// </summary>
        public void remove_KeyPress(OlkCategoryEvents_KeyPressEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_KeyPressDelegate != null)
                                if (sink.m_KeyPressDelegate.Equals(handler) == true)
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
        /// Adds a KeyUp subscription as a new advised sink.
        /// </summary>
        public void add_KeyUp(OlkCategoryEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_KeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first matching KeyUp sink, disconnecting only when it was the last sink of
        /// any kind.
        /// </summary>
        public void remove_KeyUp(OlkCategoryEvents_KeyUpEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_KeyUpDelegate != null)
                                if (sink.m_KeyUpDelegate.Equals(handler) == true)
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
        /// Adds a Change subscription as a new advised sink.
        /// </summary>
        public void add_Change(OlkCategoryEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null) Init();
                OlkCategoryEvents_SinkHelper EventSink = new OlkCategoryEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(EventSink, out cookie);
                EventSink.m_dwCookie = cookie;
                EventSink.m_ChangeDelegate = handler;
                m_aEventSinkHelpers.Add(EventSink);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first sink whose Change field equals handler, following the same release
        /// rule as the other remove accessors.
        /// </summary>
        public void remove_Change(OlkCategoryEvents_ChangeEventHandler handler)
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
                            OlkCategoryEvents_SinkHelper sink = (OlkCategoryEvents_SinkHelper)m_aEventSinkHelpers[n1];
                            if (sink.m_ChangeDelegate != null)
                                if (sink.m_ChangeDelegate.Equals(handler) == true)
                                {
                                    m_aEventSinkHelpers.RemoveAt(n1);
                                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                                    // Example: if Change is the last sink, n2 is 1, so the point
                                    // is released and both fields are reset below.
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
        /// The cast throws InvalidCastException for an object that is not a connection-point
        /// container. A null container passes here but makes the first add fail when Init calls it.
        /// No connection is made until the first add.
        /// </summary>
        public OlkCategoryEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        /// <summary>
        /// Invokes Finalize on this instance through reflection, then suppresses finalization so
        /// the garbage collector does not call it a second time.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
