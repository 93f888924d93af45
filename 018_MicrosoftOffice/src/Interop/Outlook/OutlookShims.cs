/*
 * Connects .NET delegates to COM connection-point events for Outlook controls. The provider class
 * wraps a COM object through its IConnectionPointContainer. The first handler added for any event
 * looks up a single connection point. Each added handler then gets its own sink object, which is
 * registered with Advise and kept in a list along with the cookie that Advise returns. Removing a
 * handler finds the first sink whose delegate for that event matches, unregisters it with
 * Unadvise, and releases the connection point once the list would become empty, so the next add
 * starts over. The second class is a sink for a separate time-zone control event interface: COM
 * calls its methods and each one forwards to its stored delegate when one is set.
 */
namespace Microsoft.Office.Interop.Outlook {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;


    /// <summary>
    ///    Simple proxy wrapper for the OlkListBoxEvents_Event Interface.
    /// </summary>
    internal sealed partial class OlkListBoxEvents_EventProvider : Microsoft.Office.Interop.Outlook.OlkListBoxEvents_Event, System.IDisposable {
        /// <summary>
        /// Set once by the constructor and read only by Init, which asks it for the connection
        /// point. It is never released or reset here.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
        /// <summary>
        /// One entry per successful add call, in the order they were added, whatever the event. It
        /// is null until the first add and is set back to null when the last sink is removed; the
        /// remove methods treat null as "nothing registered".
        /// </summary>
        System.Collections.ArrayList m_aEventSinkHelpers = null;
        /// <summary>
        /// Null means no connection point is held. Every add method tests this field to decide
        /// whether to call Init, and the remove methods reset it to null together with the sink
        /// list, so the two fields are either both null or both set.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

        /// <summary>
        /// Looks up the connection point for the event interface whose IID is built from the bytes
        /// below, stores it, and starts an empty sink list. It is called only from the add methods
        /// while the lock is held and m_ConnectionPoint is null. It therefore runs on the first
        /// add, and again on the first add after the last sink was removed and the connection point
        /// released.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;

            // The Guid(byte[]) constructor needs exactly 16 bytes and reads them in its own fixed
            // field layout. Changing or reordering any byte changes which interface
            // FindConnectionPoint is asked for.
            System.Byte[] bIID = new byte[] {
                    (byte)228, (byte)114, (byte)6, (byte)0,
                    (byte)0, (byte)0, (byte)0, (byte)0,
                    (byte)192, (byte)0, (byte)0, (byte)0,
                    (byte)0, (byte)0, (byte)0, (byte)70};
            // IID is a local because FindConnectionPoint takes the Guid by ref.
            System.Guid IID = new System.Guid(bIID);
            ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)m_ConnectionPointContainer).FindConnectionPoint(ref IID, out connectionPoint);
            // If FindConnectionPoint throws, this assignment and the list creation are skipped and
            // both fields stay null. The exception then leaves the calling add method after its
            // finally block has released the lock.
            m_ConnectionPoint = connectionPoint;
            // A new list is created only here, alongside a new connection point. Sinks advised on
            // an earlier connection point are never mixed into it.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Registers a Click handler. It ensures the connection point exists, creates a new sink,
        /// advises it to get a cookie, and stores the cookie and the delegate on the sink before
        /// appending it to the list. Every call adds a separate sink, even for a handler already
        /// added. Adding the same handler twice therefore yields two registrations, and
        /// remove_Click must be called twice to drop both.
        /// </summary>
        public void add_Click(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ClickEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            // Locking on the provider instance serialises all add and remove calls on it. Two
            // concurrent adds therefore cannot both run Init, and the list is not changed by two
            // of these methods at once.
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    // This is the lazy first-use setup. Constructing the provider alone makes no
                    // COM calls on the connection point.
                    Init();
                }
                // A fresh sink per handler gives each registration its own cookie, so removing one
                // handler never unadvises another.
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                // The cookie is the only value Unadvise accepts to disconnect exactly this sink
                // later.
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ClickDelegate = handler;
                // The sink is appended only after Advise succeeded. If Advise throws, the list is
                // unchanged and nothing needs undoing.
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unregisters one Click handler. It searches the sinks in the order they were added, takes
        /// the first whose Click delegate equals handler, removes it from the list and unadvises it
        /// by its cookie. If nothing was ever added, or no sink matches, the call does nothing and
        /// raises no error.
        /// </summary>
        public void remove_Click(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // The list is null before any add and after the last removal. In that state there
                // is nothing to remove and m_ConnectionPoint is null too, so skipping the body
                // avoids calling Unadvise on null.
                if ((m_aEventSinkHelpers != null)) {
                    // This is the count before any removal. It bounds the loop and drives the
                    // last-sink test below.
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Sinks created for other events leave their Click delegate null and are
                        // skipped by the first test, so one shared list serves every event. The
                        // single | evaluates both comparisons, and a sink matches if either the ==
                        // operator or Delegate.Equals reports equality. ToBoolean just returns
                        // that bool.
                        if (((sinkHelper.m_ClickDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_ClickDelegate == handler) | sinkHelper.m_ClickDelegate.Equals(handler)))))) {
                            // The item is removed from the list before Unadvise. Because the loop
                            // breaks right after, the shifting of later items by RemoveAt never
                            // causes one to be skipped.
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            // cnt was read before RemoveAt, so cnt == 1 means the list is now
                            // empty. For example, with one Click sink and one MouseDown sink, cnt
                            // is 2 when the Click one is removed and the connection point is kept.
                            // Removing the MouseDown sink afterwards sees cnt 1 and releases it.
                            if ((cnt == 1)) {
                                // ReleaseComObject drops the runtime wrapper's reference to the
                                // connection point. Both fields go null so the next add runs Init
                                // again and fetches a new one.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Only the first match is removed per call, which mirrors add creating
                            // one sink per call.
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
        /// Same steps as add_Click, but the handler goes into the sink's DoubleClick slot. The sink
        /// still joins the one shared list.
        /// </summary>
        public void add_DoubleClick(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_DoubleClickEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                // This is the shared lazy setup. Whichever event is added first triggers Init.
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_DoubleClickDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same search as remove_Click, but it matches on the DoubleClick slot. Sinks for other
        /// events have that slot null and are passed over.
        /// </summary>
        public void remove_DoubleClick(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_DoubleClickEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_DoubleClickDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_DoubleClickDelegate == handler) | sinkHelper.m_DoubleClickDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            // Because this is the pre-removal count, the last sink of any event,
                            // not only DoubleClick, triggers the release.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a MouseDown handler using the same Advise-then-append steps as the other add
        /// methods.
        /// </summary>
        public void add_MouseDown(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseDownEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MouseDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink, in order of adding, whose MouseDown delegate matches handler. An
        /// unknown handler leaves everything unchanged.
        /// </summary>
        public void remove_MouseDown(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_MouseDownDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_MouseDownDelegate == handler) | sinkHelper.m_MouseDownDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            // Releasing the connection point here also means any later add must
                            // succeed in Init again before it can advise.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a MouseMove handler. Each call costs one Advise on the connection point and
        /// one list entry.
        /// </summary>
        public void add_MouseMove(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseMoveEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one MouseMove registration. If the same handler was added several times, each
        /// call removes only the earliest of them.
        /// </summary>
        public void remove_MouseMove(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseMoveEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_MouseMoveDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_MouseMoveDelegate == handler) | sinkHelper.m_MouseMoveDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a MouseUp handler under the provider lock, creating the connection point first
        /// if none is held.
        /// </summary>
        public void add_MouseUp(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseUpEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_MouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first matching MouseUp sink and unadvises it by the cookie stored when it
        /// was added.
        /// </summary>
        public void remove_MouseUp(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_MouseUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_MouseUpDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_MouseUpDelegate == handler) | sinkHelper.m_MouseUpDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            // As in the other remove methods, cnt == 1 means the sink just removed
                            // was the only one left.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers an Enter handler. The new sink holds only this delegate and its cookie.
        /// </summary>
        public void add_Enter(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_EnterEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_EnterDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose Enter delegate matches handler. Sinks for other events are
        /// skipped by the null check.
        /// </summary>
        public void remove_Enter(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_EnterEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_EnterDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_EnterDelegate == handler) | sinkHelper.m_EnterDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers an Exit handler with the same lazy setup and per-handler sink as the other add
        /// methods.
        /// </summary>
        public void add_Exit(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ExitEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ExitDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one Exit registration. A handler that was never added, or was already removed,
        /// is ignored.
        /// </summary>
        public void remove_Exit(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ExitEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ExitDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_ExitDelegate == handler) | sinkHelper.m_ExitDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a KeyDown handler. A failure in Init or Advise propagates to the caller after
        /// the lock is released.
        /// </summary>
        public void add_KeyDown(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyDownEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyDownDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first matching KeyDown sink. If it was the last sink of any kind, the
        /// connection point is released.
        /// </summary>
        public void remove_KeyDown(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyDownEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyDownDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_KeyDownDelegate == handler) | sinkHelper.m_KeyDownDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a KeyPress handler, appending a new sink after the ones already listed.
        /// </summary>
        public void add_KeyPress(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyPressEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyPressDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one KeyPress registration, searching from the oldest sink to the newest.
        /// </summary>
        public void remove_KeyPress(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyPressEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyPressDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_KeyPressDelegate == handler) | sinkHelper.m_KeyPressDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a KeyUp handler through the same connection point shared by every event of
        /// this provider.
        /// </summary>
        public void add_KeyUp(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyUpEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_KeyUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first sink whose KeyUp delegate matches handler, then unadvises it.
        /// </summary>
        public void remove_KeyUp(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_KeyUpEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_KeyUpDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_KeyUpDelegate == handler) | sinkHelper.m_KeyUpDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a Change handler, with one Advise call and one new cookie per call.
        /// </summary>
        public void add_Change(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ChangeEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_ChangeDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one Change registration. It does nothing when no sinks exist.
        /// </summary>
        public void remove_Change(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_ChangeEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_ChangeDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_ChangeDelegate == handler) | sinkHelper.m_ChangeDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers an AfterUpdate handler, running Init first if no connection point is held.
        /// </summary>
        public void add_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_AfterUpdateEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_AfterUpdateDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes the first matching AfterUpdate sink and releases the connection point if the
        /// list becomes empty.
        /// </summary>
        public void remove_AfterUpdate(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_AfterUpdateEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_AfterUpdateDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_AfterUpdateDelegate == handler) | sinkHelper.m_AfterUpdateDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Registers a BeforeUpdate handler. Like every add, it runs entirely under the provider
        /// lock.
        /// </summary>
        public void add_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_BeforeUpdateEventHandler handler) {
            OlkListBoxEvents_SinkHelper sinkHelper;
            int dwCookie = 0;
            System.Threading.Monitor.Enter(this);
            try {
                if ((ReferenceEquals(m_ConnectionPoint, null))) {
                    Init();
                }
                sinkHelper = new OlkListBoxEvents_SinkHelper();
                ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                sinkHelper.m_BeforeUpdateDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one BeforeUpdate registration, matching by == or Equals on the stored delegate.
        /// </summary>
        public void remove_BeforeUpdate(Microsoft.Office.Interop.Outlook.OlkListBoxEvents_BeforeUpdateEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int cnt = m_aEventSinkHelpers.Count;
                    
                    int index;
                    for (index = 0; (index < cnt); index = (index + 1)) {
                        OlkListBoxEvents_SinkHelper sinkHelper;
                        sinkHelper = ((OlkListBoxEvents_SinkHelper)(m_aEventSinkHelpers[index]));
                        if (((sinkHelper.m_BeforeUpdateDelegate != null) 
                                    && (System.Convert.ToBoolean(((sinkHelper.m_BeforeUpdateDelegate == handler) | sinkHelper.m_BeforeUpdateDelegate.Equals(handler)))))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(m_ConnectionPoint)).Unadvise(sinkHelper.m_dwCookie);
                            // After this release, both fields are null and the provider is back in
                            // the state it had right after construction.
                            if ((cnt == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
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
        /// Only stores the container, and makes no connection yet. The cast throws
        /// InvalidCastException if the object does not expose IConnectionPointContainer, so a bad
        /// argument fails here rather than on the first add.
        /// </summary>
        public OlkListBoxEvents_EventProvider(object container) {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Calls Finalize on this object directly and then GC.SuppressFinalize. The runtime
        /// therefore does not call the finalizer a second time for the same object.
        /// </summary>
        public void Dispose() {
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}

namespace Microsoft.Office.Interop.Outlook {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;


    /// <summary>
    ///    Forwards event notifications of the OlkTimeZoneControlEvents
    ///    interface to the registered delegates.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OlkTimeZoneControlEvents_SinkHelper :
            Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents {
        /// <summary>
        /// There is one delegate slot per event. A slot stays null unless a handler is stored in
        /// it, and each event method below forwards only when its own slot is non-null. A call for
        /// an event with no handler therefore returns without doing anything.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ClickEventHandler m_ClickDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseDownEventHandler m_MouseDownDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_MouseUpEventHandler m_MouseUpDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_EnterEventHandler m_EnterDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ExitEventHandler m_ExitDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyDownEventHandler m_KeyDownDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyPressEventHandler m_KeyPressDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_KeyUpEventHandler m_KeyUpDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_ChangeEventHandler m_ChangeDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_DropButtonClickEventHandler m_DropButtonClickDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
        public Microsoft.Office.Interop.Outlook.OlkTimeZoneControlEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
        /// <summary>
        /// Holds the cookie returned by IConnectionPoint.Advise. The owner keeps it so it can later
        /// pass it to Unadvise for this sink. It is 0 until set.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the COM source when the event fires. With no delegate stored, the call is a
        /// no-op.
        /// </summary>
        public void Click() {
            if ((m_ClickDelegate != null)) {
                m_ClickDelegate.Invoke();
            }
        }
        
        /// <summary>
        /// Forwards the event only when a DoubleClick delegate is present.
        /// </summary>
        public void DoubleClick() {
            if ((m_DoubleClickDelegate != null)) {
                m_DoubleClickDelegate.Invoke();
            }
        }

        /// <summary>
        /// Passes all four arguments through unchanged and in the same order: the button, the shift
        /// state, then the two float values.
        /// </summary>
        public void MouseDown(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3) {
            if ((m_MouseDownDelegate != null)) {
                m_MouseDownDelegate.Invoke(param0, param1, param2, param3);
            }
        }
        
        /// <summary>
        /// Same forwarding as MouseDown, but through the MouseMove slot.
        /// </summary>
        public void MouseMove(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3) {
            if ((m_MouseMoveDelegate != null)) {
                m_MouseMoveDelegate.Invoke(param0, param1, param2, param3);
            }
        }
        
        /// <summary>
        /// Same forwarding as MouseDown, but through the MouseUp slot.
        /// </summary>
        public void MouseUp(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3) {
            if ((m_MouseUpDelegate != null)) {
                m_MouseUpDelegate.Invoke(param0, param1, param2, param3);
            }
        }
        
        /// <summary>
        /// Forwards the event only if an Enter delegate is stored.
        /// </summary>
        public void Enter() {
            if ((m_EnterDelegate != null)) {
                m_EnterDelegate.Invoke();
            }
        }
        
        /// <summary>
        /// param0 is passed by reference, so a value the handler assigns is what the COM caller
        /// sees after this returns. With no handler, it keeps the value the caller passed in.
        /// </summary>
        public void Exit(ref bool param0) {
            if ((m_ExitDelegate != null)) {
                m_ExitDelegate.Invoke(ref param0);
            }
        }
        
        /// <summary>
        /// The int is passed by reference, so a handler can change it and the caller sees the new
        /// value. The shift state is passed by value.
        /// </summary>
        public void KeyDown(ref int param0, Microsoft.Office.Interop.Outlook.OlShiftState param1) {
            if ((m_KeyDownDelegate != null)) {
                m_KeyDownDelegate.Invoke(ref param0, param1);
            }
        }
        
        /// <summary>
        /// As with KeyDown, a value the handler writes into param0 flows back to the COM caller.
        /// </summary>
        public void KeyPress(ref int param0) {
            if ((m_KeyPressDelegate != null)) {
                m_KeyPressDelegate.Invoke(ref param0);
            }
        }
        
        /// <summary>
        /// Same pass-through as KeyDown: the first argument is by reference and the shift state is
        /// by value.
        /// </summary>
        public void KeyUp(ref int param0, Microsoft.Office.Interop.Outlook.OlShiftState param1) {
            if ((m_KeyUpDelegate != null)) {
                m_KeyUpDelegate.Invoke(ref param0, param1);
            }
        }
        
        /// <summary>
        /// Forwards the event only when a Change delegate is stored.
        /// </summary>
        public void Change() {
            if ((m_ChangeDelegate != null)) {
                m_ChangeDelegate.Invoke();
            }
        }
        
        /// <summary>
        /// This event has its own slot. A sink holding only other delegates ignores it.
        /// </summary>
        public void DropButtonClick() {
            if ((m_DropButtonClickDelegate != null)) {
                m_DropButtonClickDelegate.Invoke();
            }
        }
        
        /// <summary>
        /// Forwards the event only when an AfterUpdate delegate is stored.
        /// </summary>
        public void AfterUpdate() {
            if ((m_AfterUpdateDelegate != null)) {
                m_AfterUpdateDelegate.Invoke();
            }
        }
        
        /// <summary>
        /// The bool is passed by reference, so whatever the handler leaves in param0 is returned to
        /// the COM caller. It is unchanged when no handler is set.
        /// </summary>
        public void BeforeUpdate(ref bool param0) {
            if ((m_BeforeUpdateDelegate != null)) {
                m_BeforeUpdateDelegate.Invoke(ref param0);
            }
        }
        
        /// <summary>
        /// Because the constructor is internal, sinks can only be created inside this assembly.
        /// Each assignment sets a field to the same default, null or 0, that it would already have.
        /// </summary>
        internal OlkTimeZoneControlEvents_SinkHelper() {
            m_dwCookie = 0;
            m_ClickDelegate = null;
            m_DoubleClickDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_EnterDelegate = null;
            m_ExitDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_ChangeDelegate = null;
            m_DropButtonClickDelegate = null;
            m_AfterUpdateDelegate = null;
            m_BeforeUpdateDelegate = null;
        }
    }
}
