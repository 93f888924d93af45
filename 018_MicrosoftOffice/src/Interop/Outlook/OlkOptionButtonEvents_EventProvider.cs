/*
 * Bridges COM connection-point events from an option-button control to .NET delegates. The
 * constructor keeps the source object as an IConnectionPointContainer, and the first add_ call
 * runs Init, which finds the one connection point and creates the sink list. Every add_ call
 * advises a fresh sink that carries just that one handler and records its cookie. Every remove_
 * call unadvises the first sink whose matching delegate field equals the handler. When the last
 * sink goes, the connection point is released and both fields return to null, so the next add_
 * starts over with Init; all of these calls lock on this instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace Microsoft.Office.Interop.Outlook
{
    internal sealed partial class OlkOptionButtonEvents_EventProvider : OlkOptionButtonEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init queries it each time the connection point has to be
        /// found again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink per registered handler, in registration order; null before Init and again after
        /// the last handler is removed, which each remove_ method checks before scanning.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Cached connection point; null means not connected, which is the cue for every add_
        /// method to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs under the caller's lock and only while m_ConnectionPoint is null; it replaces the
        /// sink list with a new empty one, so it is only reached when no sinks are registered.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tmpConnectionPoint = null;
            // Builds the event interface's IID from its 16 bytes in Guid byte-array order;
            // FindConnectionPoint takes it by ref.
            System.Guid tmpIID = new System.Guid(new byte[]{(byte)0xE1, (byte)0x72, (byte)0x6, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0xC0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x0, (byte)0x46});
            // A failing HRESULT surfaces as an exception, so the add_ call ends before any sink is
            // created and m_ConnectionPoint stays null.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = tmpConnectionPoint;
            // A fresh list each time the connection is established again.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Registers handler as its own COM subscription: each call advises a new sink, so adding
        /// the same handler twice yields two sinks with two cookies, and two remove_Click calls are
        /// needed to undo both.
        /// </summary>
        public void add_Click(OlkOptionButtonEvents_ClickEventHandler handler)
        {
            // The monitor on this instance serializes every add and remove, and the finally
            // releases it even when Init or Advise throws.
            System.Threading.Monitor.Enter(this);
            try
            {
                // True for the first subscription, or the first one after the last handler was
                // removed.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                // Advise hands the sink to the COM source and returns the cookie that Unadvise
                // needs later; if it throws, nothing is added to the list.
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                // Only the Click field is set on this sink, and that is the field remove_Click
                // compares against.
                tmpSinkHelper.m_ClickDelegate = handler;
                // Added only after Advise succeeded, so every listed sink holds a cookie from this
                // connection point.
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes at most one registration: the first sink, in list order, whose Click delegate
        /// equals handler. A handler that was never added, or a null handler, leaves the list and
        /// the connection unchanged.
        /// </summary>
        public void remove_Click(OlkOptionButtonEvents_ClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Null before the first add_ and after the last handler went away, so there is
                // nothing to unregister.
                if (m_aEventSinkHelpers != null)
                {
                    // Count is read before any removal; the loop breaks right after RemoveAt, so
                    // indices never shift under it.
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // Delegate equality compares target and method (the invocation list
                            // for multicast), so a separately created delegate for the same method
                            // on the same object still matches.
                            if (tmpSink.m_ClickDelegate != null && tmpSink.m_ClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // Unadvise uses the cookie stored at add time to detach exactly
                                // this sink from the source.
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // tmpCount is the size before removal, so greater than 1 means
                                // other sinks remain and the connection point stays. Example:
                                // three sinks with the match at index 1 leaves two and breaks
                                // here.
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Reached only when the removed sink was the sole entry (tmpCount
                                // 1): the connection point reference is released and both fields
                                // reset, so the next add_ runs Init again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same subscription pattern as add_Click, storing the handler in the sink's DoubleClick
        /// field; all event kinds share one connection point and one sink list.
        /// </summary>
        public void add_DoubleClick(OlkOptionButtonEvents_DoubleClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Whichever event is subscribed first creates the connection; later add_ calls of
                // any kind reuse it.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                // Every sink is advised on the same connection point, whichever of its delegate
                // fields is filled.
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_DoubleClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Only sinks whose DoubleClick field equals handler count; a sink created by another add_
        /// method is matched only through its own event's remove_ method.
        /// </summary>
        public void remove_DoubleClick(OlkOptionButtonEvents_DoubleClickEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_DoubleClickDelegate != null && tmpSink.m_DoubleClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // Unadvise comes before the count check, so the sink is detached
                                // whether or not the connection point is released afterwards.
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Example: a single DoubleClick sink removed with tmpCount 1 falls
                                // through to here; afterwards m_aEventSinkHelpers is null, so
                                // further remove_ calls return at the null check.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a MouseDown handler on a new sink; the lock, the lazy Init and the cookie
        /// bookkeeping match the other events.
        /// </summary>
        public void add_MouseDown(OlkOptionButtonEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                // The cookie is written to the sink before the handler, and both are in place
                // before the sink enters the list.
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Scans for the first MouseDown registration equal to handler; the do-while runs only when
        /// the guard before it saw at least one sink.
        /// </summary>
        public void remove_MouseDown(OlkOptionButtonEvents_MouseDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    // Guards the do-while, which would otherwise read index 0 of an empty list; an
                    // empty non-null list occurs when Init succeeded but the following Advise
                    // threw.
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_MouseDownDelegate != null && tmpSink.m_MouseDownDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Releases this wrapper's reference to the COM connection point;
                                // it comes after Unadvise, which still uses that object.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Registers a MouseMove handler; because each registration is a separate Advise, the
        /// source holds one cookie per handler rather than one per event kind.
        /// </summary>
        public void add_MouseMove(OlkOptionButtonEvents_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_MouseMoveDelegate = handler;
                // List position follows call order, which decides which duplicate a later
                // remove_MouseMove finds first.
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the earliest MouseMove registration equal to handler, then stops scanning.
        /// </summary>
        public void remove_MouseMove(OlkOptionButtonEvents_MouseMoveEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // The null test comes first because calling Equals on a null delegate
                            // field would throw.
                            if (tmpSink.m_MouseMoveDelegate != null && tmpSink.m_MouseMoveDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // When this was the only remaining sink, the connection is torn
                                // down here, so a provider with no handlers holds no connection
                                // point.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same flow as the other add_ methods, for MouseUp; an exception from Init or Advise
        /// reaches the caller after the lock is released.
        /// </summary>
        public void add_MouseUp(OlkOptionButtonEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Example: sinks [Click A, MouseUp B, MouseUp B]; removing B deletes index 1, unadvises
        /// its cookie, sees tmpCount 3 and breaks, leaving [Click A, MouseUp B].
        /// </summary>
        public void remove_MouseUp(OlkOptionButtonEvents_MouseUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_MouseUpDelegate != null && tmpSink.m_MouseUpDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Only a one-element list reaches here, so after RemoveAt the list
                                // is empty and is dropped together with the connection point.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Registers an Enter handler on its own sink.
        /// </summary>
        public void add_Enter(OlkOptionButtonEvents_EnterEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Whether to run Init is decided by the connection point, not the list; both are
                // reset together on the last removal.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_EnterDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Unregisters the first Enter sink whose delegate equals handler and returns without
        /// change when nothing matches.
        /// </summary>
        public void remove_Enter(OlkOptionButtonEvents_EnterEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_EnterDelegate != null && tmpSink.m_EnterDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // The sink leaves the list first and the source second; only then
                                // does the pre-removal count decide on teardown.
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Exit subscription, the same flow as add_Enter apart from the field that receives the
        /// handler.
        /// </summary>
        public void add_Exit(OlkOptionButtonEvents_ExitEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_ExitDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Matches on the Exit field, unadvises with the saved cookie, and tears the connection
        /// down when the last sink of any kind goes.
        /// </summary>
        public void remove_Exit(OlkOptionButtonEvents_ExitEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_ExitDelegate != null && tmpSink.m_ExitDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // Example: two sinks, one Enter and one Exit; removing the Exit
                                // one sees tmpCount 2 and keeps the connection for the Enter sink.
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds a KeyDown handler; the new sink's cookie is what remove_KeyDown later passes to
        /// Unadvise.
        /// </summary>
        public void add_KeyDown(OlkOptionButtonEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one KeyDown registration equal to handler; a second call is needed for a handler
        /// added twice.
        /// </summary>
        public void remove_KeyDown(OlkOptionButtonEvents_KeyDownEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    // Counting once is enough, because the loop exits as soon as one sink is
                    // removed.
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_KeyDownDelegate != null && tmpSink.m_KeyDownDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Released only with tmpCount 1, that is, when no sink of any
                                // event kind is left.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a KeyPress handler; the sink is listed only if Advise returns normally.
        /// </summary>
        public void add_KeyPress(OlkOptionButtonEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_KeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Scans for the first KeyPress sink equal to handler; sinks created by other add_ methods
        /// are checked through their own event's field.
        /// </summary>
        public void remove_KeyPress(OlkOptionButtonEvents_KeyPressEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_KeyPressDelegate != null && tmpSink.m_KeyPressDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Last sink gone: the reference is released and the fields are
                                // nulled, so a later add_ reconnects through Init.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a KeyUp handler, creating the connection first when none exists.
        /// </summary>
        public void add_KeyUp(OlkOptionButtonEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_KeyUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the earliest KeyUp registration equal to handler; an unknown handler runs the
        /// loop to tmpCount and changes nothing.
        /// </summary>
        public void remove_KeyUp(OlkOptionButtonEvents_KeyUpEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_KeyUpDelegate != null && tmpSink.m_KeyUpDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Teardown for the single remaining sink; with more sinks the
                                // break before this keeps the connection.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a Change handler on a new sink, each with its own cookie.
        /// </summary>
        public void add_Change(OlkOptionButtonEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_ChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Change registration equal to handler, in list order.
        /// </summary>
        public void remove_Change(OlkOptionButtonEvents_ChangeEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_ChangeDelegate != null && tmpSink.m_ChangeDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                // Detaches the sink from the source using the cookie recorded by
                                // add_Change.
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes an AfterUpdate handler; concurrent add and remove calls wait on the same
        /// monitor.
        /// </summary>
        public void add_AfterUpdate(OlkOptionButtonEvents_AfterUpdateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_AfterUpdateDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first AfterUpdate sink equal to handler and reconnects nothing; a later add_
        /// runs Init only if this removal emptied the list.
        /// </summary>
        public void remove_AfterUpdate(OlkOptionButtonEvents_AfterUpdateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_AfterUpdateDelegate != null && tmpSink.m_AfterUpdateDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // Reached with tmpCount 1 only, so the connection point is dropped
                                // when the list empties.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a BeforeUpdate handler on a new sink.
        /// </summary>
        public void add_BeforeUpdate(OlkOptionButtonEvents_BeforeUpdateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }
                OlkOptionButtonEvents_SinkHelper tmpSinkHelper = new OlkOptionButtonEvents_SinkHelper();
                int tmpCookie;
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_BeforeUpdateDelegate = handler;
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BeforeUpdate sink equal to handler, with the same teardown rule as the
        /// other remove_ methods.
        /// </summary>
        public void remove_BeforeUpdate(OlkOptionButtonEvents_BeforeUpdateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int tmpCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    if (0 < tmpCount)
                    {
                        do
                        {
                            OlkOptionButtonEvents_SinkHelper tmpSink = (OlkOptionButtonEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (tmpSink.m_BeforeUpdateDelegate != null && tmpSink.m_BeforeUpdateDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(tmpSink.m_dwCookie);
                                // With other sinks still registered, the connection point is kept
                                // and the method exits here.
                                if (tmpCount > 1)
                                {
                                    break;
                                }
                                // The final sink is gone: the COM reference is released and both
                                // fields are nulled.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            i++;
                        }
                        while (i < tmpCount);
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Stores the source as a connection-point container; the cast throws InvalidCastException
        /// for an object that does not implement it, and no connection is made until the first add_
        /// call.
        /// </summary>
        public OlkOptionButtonEvents_EventProvider(object aContainerObj)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)aContainerObj;
        }
        /// <summary>
        /// Looks up the instance's non-public Finalize method through reflection and invokes it
        /// now.
        /// </summary>
        public void Dispose()
        {
            MethodInfo tmpFinalize = this.GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic);
            tmpFinalize.Invoke(this, null);
            // Runs after the explicit call, so the garbage collector does not call Finalize a
            // second time.
            System.GC.SuppressFinalize(this);
        }
    }
}
