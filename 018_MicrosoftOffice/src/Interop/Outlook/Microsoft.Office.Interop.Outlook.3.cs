/*
 * Connects .NET delegates to the events of a COM object through a connection point, and supplies a
 * second class that forwards incoming COM callbacks to delegates. The provider receives the COM
 * object in its constructor but does not connect to it until the first handler is added. At that
 * point Init looks up one connection point and creates the list of sinks. Each add call creates a
 * new sink, registers it with Advise, stores the returned cookie and the delegate in that sink,
 * and appends it to the list. Each remove call unadvises the first sink holding an equal delegate,
 * and when that sink was the last one it releases the connection point and clears both fields so
 * the next add starts over. Every add and remove runs under a monitor lock on the provider
 * instance.
 */
namespace Microsoft.Office.Interop.Outlook {
    using Microsoft.Office.Interop.Outlook;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System;
    using System.Collections;
    using System.Security;
    
    
    internal sealed partial class OlkTimeControlEvents_EventProvider : System.IDisposable, Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_Event {
        
        /// <summary>
        /// Set once by the constructor and kept for the object's lifetime; Init asks it for the
        /// connection point each time the provider reconnects after all sinks were removed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Null until the first add and again after the last sink is removed. It holds one sink per
        /// registered handler across every event kind, so a Click handler and a KeyDown handler sit
        /// in the same list and both count toward keeping the connection alive.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means not connected. The add methods test this field to decide whether to call
        /// Init, while the remove methods test the list instead; the last-sink branch of each
        /// remove nulls both together, so the two checks agree.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Precondition: call only while disconnected, because it replaces the sink list with a new
        /// empty one and would lose any sinks still registered. Every add method satisfies this by
        /// calling it only when m_ConnectionPoint is null, and always while holding the lock.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Builds the interface identifier of the outgoing event interface from 16 bytes laid
            // out as Guid(byte[]) expects; it is the key passed to FindConnectionPoint.
            System.Guid g = new System.Guid(new byte[] {
                        240,
                        114,
                        6,
                        0,
                        0,
                        0,
                        0,
                        0,
                        192,
                        0,
                        0,
                        0,
                        0,
                        0,
                        0,
                        70});
            // The ComTypes declaration reports failure as an exception, so if the container does
            // not offer this interface nothing below runs: m_ConnectionPoint stays null, the list
            // is not created, and the calling add's finally still releases the lock so a later add
            // can retry.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            // Created only after a successful lookup, so a non-null list implies a connection
            // point was obtained.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes a Click handler by giving it its own sink and its own COM connection; the
        /// lock keeps two concurrent adds from both running Init or interleaving writes to the
        /// list.
        /// </summary>
        public void add_Click(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ClickEventHandler param1) {
            // Locks on the instance itself, so any outside code that locks this same provider
            // object contends with these add and remove calls.
            System.Threading.Monitor.Enter(this);
            try {
                // Lazy connection: the first add on a fresh provider, or the first add after the
                // last removal, performs the lookup.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // Sinks are never shared: adding the same delegate twice creates two sinks and two
                // connections, so it is invoked twice per event and needs two remove calls.
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                // Advise runs before the sink is recorded; if it throws, the sink never reaches
                // the list, no cookie is stored, and the finally block releases the lock.
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                // The cookie identifies this one connection and is what remove_Click later hands
                // to Unadvise.
                newSink.m_dwCookie = cookie;
                newSink.m_ClickDelegate = param1;
                // The list keeps insertion order, and remove methods scan from index 0, so among
                // equal delegates the earliest-added sink is the one removed.
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes one Click handler; does nothing when the handler was never added or every
        /// sink is already gone.
        /// </summary>
        public void remove_Click(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ClickEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                // A null list means no sink exists, either because nothing was added yet or
                // because the last sink was removed, so there is nothing to unadvise.
                if ((this.m_aEventSinkHelpers != null)) {
                    // Snapshot of the size before any removal; the check after RemoveAt relies on
                    // it to tell whether the removed sink was the only one.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Sinks created for other events have a null Click slot and are skipped.
                        // Delegate.Equals matches on target and method, so a new delegate wrapping
                        // the same instance method still matches, and a null argument matches
                        // nothing.
                        if (((sinkHelper.m_ClickDelegate != null) 
                                    && sinkHelper.m_ClickDelegate.Equals(param1))) {
                            // Removal is followed by a break on both paths, so the loop never
                            // reads an index shifted by RemoveAt.
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            // Disconnects only this sink's connection; the others, registered
                            // under their own cookies, keep receiving events.
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: with three sinks of any kinds, count is 3, so after
                            // removing one the connection stays for the remaining two; with one
                            // sink, count is 1 and the code falls through to disconnect entirely.
                            if ((count > 1)) {
                                break;
                            }
                            // Drops the runtime wrapper's reference to the connection point now
                            // that no sink uses it.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            // Nulling this makes the next add call Init and reconnect.
                            this.m_ConnectionPoint = null;
                            // Nulling the list makes later removes no-ops until an add rebuilds
                            // it.
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same path as add_Click, except the delegate goes into the sink's DoubleClick slot, which
        /// is the slot remove_DoubleClick compares against.
        /// </summary>
        public void add_DoubleClick(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_DoubleClickEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // The only delegate slot this sink fills; the cookie is stored first, in the same
                // locked section, so no other add or remove can see the sink half-filled.
                newSink.m_DoubleClickDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Matches only on the DoubleClick slot, so a delegate subscribed to Click is not removed
        /// here even if it equals param1.
        /// </summary>
        public void remove_DoubleClick(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_DoubleClickEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_DoubleClickDelegate != null) 
                                    && sinkHelper.m_DoubleClickDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: one DoubleClick sink and one Click sink give count 2, so
                            // removing the DoubleClick sink keeps the connection for the Click
                            // handler.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a MouseDown handler; the try/finally pairs the Enter with an Exit even when
        /// Init or Advise throws.
        /// </summary>
        public void add_MouseDown(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseDownEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                // Each call here opens a separate connection, so N MouseDown handlers mean N
                // cookies held by N sinks.
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                newSink.m_MouseDownDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose MouseDown slot equals the argument; other MouseDown sinks
        /// holding equal delegates stay until further calls.
        /// </summary>
        public void remove_MouseDown(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseDownEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_MouseDownDelegate != null) 
                                    && sinkHelper.m_MouseDownDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            // Reached only when the removed sink was the last in the list,
                            // whatever event it served.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a MouseMove handler on this provider instance; the sink list is per instance,
        /// so a handler added here can only be removed through this same provider.
        /// </summary>
        public void add_MouseMove(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseMoveEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                // If the lookup in Init failed, this line is not reached, because the exception
                // already left the try block.
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                newSink.m_MouseMoveDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// A handler never added, or already removed, makes the loop run to its end without
        /// changing anything or throwing.
        /// </summary>
        public void remove_MouseMove(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseMoveEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        // Comparison uses the stored delegate's Equals with the argument, checked
                        // only after confirming the slot is set, so sinks for other events never
                        // throw here.
                        if (((sinkHelper.m_MouseMoveDelegate != null) 
                                    && sinkHelper.m_MouseMoveDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a MouseUp handler; like the other add methods, it does not check for an
        /// existing equal delegate before creating a new sink.
        /// </summary>
        public void add_MouseUp(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseUpEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // Stored after Advise returns; the sink is already connected at this point with an
                // empty MouseUp slot.
                newSink.m_MouseUpDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// When this removes the last remaining sink, the connection is released and a later
        /// remove_MouseUp finds a null list and returns at once.
        /// </summary>
        public void remove_MouseUp(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_MouseUpEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_MouseUpDelegate != null) 
                                    && sinkHelper.m_MouseUpDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Uses the pre-removal count, so count > 1 means at least one sink is
                            // still in the list after RemoveAt.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an Enter handler; after a full disconnect this is where Init runs again,
        /// repeating the lookup and creating a fresh list.
        /// </summary>
        public void add_Enter(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_EnterEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                // The returned cookie is written to a local first and copied into the sink on the
                // next line, so a failed Advise leaves no half-set sink in the list.
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                newSink.m_EnterDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes an Enter handler using the same first-match, single-removal rule as the
        /// other remove methods.
        /// </summary>
        public void remove_Enter(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_EnterEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_EnterDelegate != null) 
                                    && sinkHelper.m_EnterDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            // Release happens only after Unadvise, so the connection point is
                            // still valid when the last cookie is returned to it.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an Exit handler; Exit sinks share the list and the connection with every other
        /// event's sinks.
        /// </summary>
        public void add_Exit(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ExitEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                // The cookie is what ties this sink to its COM connection; without it remove_Exit
                // could not disconnect the sink.
                newSink.m_dwCookie = cookie;
                newSink.m_ExitDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes an Exit handler; if the Unadvise call throws, the sink has already been
        /// removed from the list and the finally block still releases the lock.
        /// </summary>
        public void remove_Exit(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ExitEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ExitDelegate != null) 
                                    && sinkHelper.m_ExitDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // With more than one sink before removal, the connection point and
                            // list are left as they are.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a KeyDown handler; subscribing the same delegate twice yields two sinks, each
        /// invoked on its own connection.
        /// </summary>
        public void add_KeyDown(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyDownEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // Sets only the KeyDown slot; this sink contributes nothing to remove calls for
                // other events.
                newSink.m_KeyDownDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Example: a delegate added twice gives two matching sinks; the first call removes the
        /// earlier one, and with count 2 the connection stays; the second call sees count 1 and
        /// disconnects.
        /// </summary>
        public void remove_KeyDown(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyDownEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyDownDelegate != null) 
                                    && sinkHelper.m_KeyDownDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Leaving the loop here keeps the second equal sink registered for a
                            // later call.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a KeyPress handler; waits on the same instance lock as all other add and
        /// remove calls, so subscriptions are serialized.
        /// </summary>
        public void add_KeyPress(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyPressEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // The delegate is invoked through this sink only, so the handler's lifetime ties
                // to the sink held in the list.
                newSink.m_KeyPressDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes a KeyPress handler; the last-sink test counts sinks of every kind, not just
        /// KeyPress ones.
        /// </summary>
        public void remove_KeyPress(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyPressEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyPressDelegate != null) 
                                    && sinkHelper.m_KeyPressDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: one KeyPress sink and one Change sink give count 2, so
                            // removing KeyPress breaks here and the Change handler keeps its
                            // connection.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a KeyUp handler by the same lazy-connect, advise, record sequence used by
        /// every add method.
        /// </summary>
        public void add_KeyUp(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyUpEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                // Kept in the sink so the matching Unadvise targets exactly this connection.
                newSink.m_dwCookie = cookie;
                newSink.m_KeyUpDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes a KeyUp handler; a null argument compares unequal to every stored delegate,
        /// so nothing is removed.
        /// </summary>
        public void remove_KeyUp(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_KeyUpEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyUpDelegate != null) 
                                    && sinkHelper.m_KeyUpDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            // Only one sink ever reaches this branch per connection cycle, the one
                            // removed while it was the only one in the list.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Example on a fresh provider: m_ConnectionPoint is null, Init finds the connection point
        /// and creates an empty list, Advise returns a cookie, and the list ends with one sink
        /// holding that cookie and the Change delegate.
        /// </summary>
        public void add_Change(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ChangeEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // This slot is the one remove_Change inspects.
                newSink.m_ChangeDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes one Change handler; it removes at most one sink per call.
        /// </summary>
        public void remove_Change(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_ChangeEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ChangeDelegate != null) 
                                    && sinkHelper.m_ChangeDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Count 1 before removal means the list is now empty, so execution
                            // goes on to drop the connection.
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a DropButtonClick handler; like every add method, it fails with an exception
        /// and adds nothing if the connection-point lookup or Advise fails.
        /// </summary>
        public void add_DropButtonClick(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_DropButtonClickEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // The sink holds this delegate until remove_DropButtonClick removes the sink from
                // the list.
                newSink.m_DropButtonClickDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes a DropButtonClick handler by comparing against each sink's DropButtonClick
        /// slot in list order.
        /// </summary>
        public void remove_DropButtonClick(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_DropButtonClickEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_DropButtonClickDelegate != null) 
                                    && sinkHelper.m_DropButtonClickDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            // After this, m_ConnectionPoint is null again, so the next add of any
                            // event reconnects.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers an AfterUpdate handler with its own sink and cookie.
        /// </summary>
        public void add_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_AfterUpdateEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // Only this slot is filled on the new sink; its other delegate slots keep their
                // initial values.
                newSink.m_AfterUpdateDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes an AfterUpdate handler; the loop bound uses the snapshot count, which is
        /// safe here because each path that modifies the list breaks immediately.
        /// </summary>
        public void remove_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_AfterUpdateEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterUpdateDelegate != null) 
                                    && sinkHelper.m_AfterUpdateDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            // Cleared together with the list in the next statement so the fields
                            // never show a connection without a list.
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Registers a BeforeUpdate handler; it shares the lazy connection with all other events.
        /// </summary>
        public void add_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_BeforeUpdateEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper newSink = new Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                // The delegate is set after the cookie, both inside the lock, before the sink
                // becomes visible in the list.
                newSink.m_BeforeUpdateDelegate = param1;
                this.m_aEventSinkHelpers.Add(newSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unsubscribes a BeforeUpdate handler; the method returns without change when the list is
        /// null or no slot matches.
        /// </summary>
        public void remove_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_BeforeUpdateEventHandler param1) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int index = 0; (index < count); index = (index + 1)) {
                        Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTimeControlEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_BeforeUpdateDelegate != null) 
                                    && sinkHelper.m_BeforeUpdateDelegate.Equals(param1))) {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if ((count > 1)) {
                                break;
                            }
                            // Drops the runtime wrapper's reference to the connection point once
                            // the final sink has been unadvised.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Stores the event source without connecting to it; no COM call is made until the first
        /// add. For a COM object the cast asks it for IConnectionPointContainer and throws
        /// InvalidCastException if it does not provide one.
        /// </summary>
        public OlkTimeControlEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Runs Cleanup and then tells the runtime not to run a finalizer for this object, so
        /// teardown does not happen a second time during garbage collection. Unlike the add and
        /// remove methods, it does not take the instance lock itself.
        /// </summary>
        public void Dispose() {
            this.Cleanup();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// ClassInterfaceType.None stops the runtime from generating a class interface, so COM callers
    /// reach this object only through the event interface it implements; FHidden marks the type as
    /// hidden in type-library browsers.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OutlookBarShortcutsEvents_SinkHelper : Microsoft.Office.Interop.Outlook.OutlookBarShortcutsEvents {
        
        /// <summary>
        /// Null means ShortcutAdd callbacks are ignored; it is public so the registering code can
        /// assign it after creating the sink.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.OutlookBarShortcutsEvents_ShortcutAddEventHandler m_ShortcutAddDelegate;
        
        /// <summary>
        /// Target of BeforeShortcutAdd; stays null unless assigned, in which case the callback
        /// leaves Cancel untouched.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.OutlookBarShortcutsEvents_BeforeShortcutAddEventHandler m_BeforeShortcutAddDelegate;
        
        /// <summary>
        /// Target of BeforeShortcutRemove; like the other slots, it is public and starts null.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.OutlookBarShortcutsEvents_BeforeShortcutRemoveEventHandler m_BeforeShortcutRemoveDelegate;
        
        /// <summary>
        /// Starts at 0 from the constructor and is public, so the code that registers the sink can
        /// record its connection cookie here, as the time-control provider above does with its own
        /// sink's m_dwCookie.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///Occurs when someone adds a shortcut to the OutlookBarShortcuts object.</summary>
        public void ShortcutAdd(Microsoft.Office.Interop.Outlook.OutlookBarShortcut Shortcut) {
            // The null check turns an event with no subscribed handler into a no-op instead of a
            // NullReferenceException.
            if ((this.m_ShortcutAddDelegate != null)) {
                this.m_ShortcutAddDelegate(Shortcut);
            }
        }
        
        /// <summary>
        ///Occurs just before you add a shortcut to an Outlook Bar.</summary>
        /// <param name="Cancel">Set this parameter to true to cancel the operation.</param>
        public void BeforeShortcutAdd(ref bool Cancel) {
            // Cancel is passed by reference, so a value the handler assigns flows back to the COM
            // caller; with no handler set, Cancel returns with whatever value the caller passed.
            if ((this.m_BeforeShortcutAddDelegate != null)) {
                this.m_BeforeShortcutAddDelegate(ref Cancel);
            }
        }
        
        /// <summary>
        ///Occurs before a shortcut is removed from an Outlook Bar.</summary>
        /// <param name="Shortcut">An OutlookBarShortcut object that represents the shortcut that is being removed from the Outlook Bar.</param>
        /// <param name="Cancel">Set this parameter to true to cancel the operation.</param>
        public void BeforeShortcutRemove(Microsoft.Office.Interop.Outlook.OutlookBarShortcut Shortcut, ref bool Cancel) {
            // Both the shortcut and the by-reference Cancel are forwarded, so the handler can
            // inspect the shortcut and veto its removal by setting Cancel.
            if ((this.m_BeforeShortcutRemoveDelegate != null)) {
                this.m_BeforeShortcutRemoveDelegate(Shortcut, ref Cancel);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create sinks. It sets the cookie to 0 and
        /// all three delegate slots to null, which are the same values the fields would have by
        /// default.
        /// </summary>
        internal OutlookBarShortcutsEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ShortcutAddDelegate = null;
            this.m_BeforeShortcutAddDelegate = null;
            this.m_BeforeShortcutRemoveDelegate = null;
        }
    }
}
