/*
 * Connects .NET event subscriptions to a COM connection point. Each add_ method advises a new
 * ApplicationEvents_11_SinkHelper on the connection point and keeps it in a list. Each remove_
 * method unadvises one helper and drops it from that list. The connection point is looked up
 * lazily from the container given to the constructor, on the first add. It is released as soon as
 * the last helper of any event is removed, so the next add looks it up again. Every add_ and
 * remove_ method shares the one list and the one connection point, and each locks on the instance
 * while it reads or changes them.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;

namespace Microsoft.Office.Interop.Outlook {
    internal sealed partial class ApplicationEvents_11_EventProvider : ApplicationEvents_11_Event, IDisposable {
        /// <summary>
        /// Set by the constructor and read by Init each time the connection point has to be looked
        /// up, which can happen more than once over the provider's life.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Helpers that are currently advised, in the order they were added. It is null before the
        /// first add and again after the last removal, and that null is how the remove_ methods
        /// tell that nothing is subscribed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value means either not looked up yet or released after the last removal. Each
        /// add_ tests it to decide whether Init must run before Advise.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Called only from the add_ methods, under the instance lock, and only while
        /// m_ConnectionPoint is null. In that state the list is also null, so creating a new list
        /// here discards nothing.
        /// </summary>
        private void Init() {
            IConnectionPoint ppCP = null;
            // The interface id that the source's connection point must match. It is a local
            // variable only because FindConnectionPoint takes it by ref.
            Guid riid = new Guid(new byte[] { 
                0x2c, 0x30, 6, 0, 0, 0, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70
             });
            // The ComTypes signature turns a failure HRESULT into an exception. If the container
            // has no matching connection point, the call throws, m_ConnectionPoint stays null and
            // no list is created, and the calling add_ method's finally block still releases the
            // lock.
            m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            m_ConnectionPoint = ppCP;
            // The list is created only after the lookup has succeeded, so the two fields become
            // non-null together.
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Gives the handler its own helper and its own advise connection. Adding the same handler
        /// twice creates two helpers with two cookies, and each one needs its own remove.
        /// </summary>
        public void add_ItemSend(ApplicationEvents_11_ItemSendEventHandler handler) {
            // All add_ and remove_ methods use this same monitor, so calls on different threads
            // cannot interleave their changes to the list and the connection point.
            Monitor.Enter(this);
            try {
                // This is null on the first add and after the last subscription of any event has
                // been removed. In both cases Init looks the connection point up again and starts
                // a new, empty list.
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                // Advise registers the helper as a sink with the COM source and returns the cookie
                // that identifies this connection. If it throws, the helper is neither stored nor
                // given a delegate.
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                // The cookie is kept with the helper because Unadvise in the matching remove_ call
                // needs exactly this value.
                sinkHelper.m_dwCookie = pdwCookie;
                // Only the ItemSend field is assigned here. Each remove_ method tests only its own
                // event's field, so this helper is found only by remove_ItemSend.
                sinkHelper.m_ItemSendDelegate = handler;
                // The helper is appended at the end. When the same handler was added several
                // times, the earliest of those subscriptions is the one a later remove finds
                // first.
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                // This runs even when Init or Advise throws, so a failed subscription does not
                // leave the monitor held.
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ItemSend subscription whose delegate equals handler. Unknown or null handlers
        /// are ignored, and so is a call before any add.
        /// </summary>
        public void remove_ItemSend(ApplicationEvents_11_ItemSendEventHandler handler) {
            Monitor.Enter(this);
            try {
                // When the list is null, m_ConnectionPoint is null as well, so returning here
                // avoids touching a released connection point.
                if (m_aEventSinkHelpers != null) {
                    // Count is read once, before the loop. Removing inside the loop is still fine
                    // because the loop breaks right after its single RemoveAt.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        // ArrayList stores object, so each entry is cast back. The add_ methods
                        // here append only sink helpers.
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // Delegate equality compares target and method, and for combined delegates
                        // the whole invocation list, so a new delegate built from the same
                        // instance method still matches. A null handler never matches, because
                        // Equals(null) returns false.
                        if ((helper.m_ItemSendDelegate != null) && helper.m_ItemSendDelegate.Equals(handler)) {
                            // The helper leaves the list first and is then disconnected, using the
                            // cookie that Advise returned for this same helper.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is the size before RemoveAt, so count <= 1 means the list is
                            // now empty. Example: with helpers for ItemSend and Quit, removing
                            // ItemSend sees count 2 and keeps the connection. Removing Quit
                            // afterwards sees count 1 and releases it.
                            if (count <= 1) {
                                // Releases this wrapper's reference to the COM connection point.
                                // Setting the field to null afterwards is what makes the next add_
                                // call run Init again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // The list is dropped as well, so both fields are null together,
                                // the same state as before the first add.
                                m_aEventSinkHelpers = null;
                            }
                            // The loop stops after the first match, so one remove undoes exactly
                            // one add. Leaving here also keeps the old count from indexing past
                            // the shortened list.
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Follows the same steps as add_ItemSend but fills the NewMail field. While any NewMail
        /// helper is in the list, the shared connection point stays open for every other event too.
        /// </summary>
        public void add_NewMail(ApplicationEvents_11_NewMailEventHandler handler) {
            Monitor.Enter(this);
            try {
                // A NewMail subscription made after a full unsubscribe of every event comes
                // through here and repeats the FindConnectionPoint lookup.
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_NewMailDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Detaches the first helper whose NewMail delegate equals handler. When that was the last
        /// subscription of any event, the connection point is released.
        /// </summary>
        public void remove_NewMail(ApplicationEvents_11_NewMailEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // A helper whose NewMail field is null is skipped rather than having
                        // Equals called on null, which would throw NullReferenceException.
                        if ((helper.m_NewMailDelegate != null) && helper.m_NewMailDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Ends the advise connection that add_NewMail created for this helper,
                            // identified by its stored cookie.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Each call performs one Advise on the COM source, so N Reminder handlers give N separate
        /// connections, each with its own helper.
        /// </summary>
        public void add_Reminder(ApplicationEvents_11_ReminderEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                // The out parameter overwrites the initial 0, so the stored cookie always comes
                // from Advise itself.
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ReminderDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Searches the shared list in insertion order. When the same handler was added more than
        /// once, the oldest Reminder subscription is removed and the others stay advised.
        /// </summary>
        public void remove_Reminder(ApplicationEvents_11_ReminderEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_ReminderDelegate != null) && helper.m_ReminderDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection point is released only when the list held a single
                            // helper. Otherwise other subscriptions, for this event or others,
                            // still use it.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        public void add_OptionsPagesAdd(ApplicationEvents_11_OptionsPagesAddEventHandler handler) {
            Monitor.Enter(this);
            try {
                // After the last removal the connection point is null again, so subscribing after
                // a full unsubscribe goes through Init once more.
                if (m_ConnectionPoint == null) {
                    Init();
                }
                // A new helper is made for every call. No helper is reused, even when one already
                // exists for another event.
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_OptionsPagesAddDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first OptionsPagesAdd helper equal to handler. It does nothing when the list
        /// is null or nothing matches.
        /// </summary>
        public void remove_OptionsPagesAdd(ApplicationEvents_11_OptionsPagesAddEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_OptionsPagesAddDelegate != null) && helper.m_OptionsPagesAddDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: with three helpers present, count is 3, so removing one
                            // leaves two and skips the release. Only a removal that finds count 1
                            // releases the connection point.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a Startup handler. The lock is held across the null test, Init and Advise, so
        /// a concurrent remove cannot release the connection point between those steps.
        /// </summary>
        public void add_Startup(ApplicationEvents_11_StartupEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // The delegate is set only after Advise has returned the cookie. If Advise fails,
                // this assignment and the Add below never run.
                sinkHelper.m_StartupDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        public void remove_Startup(ApplicationEvents_11_StartupEventHandler handler) {
            Monitor.Enter(this);
            try {
                // Testing the list is enough: the connection point is looked up in the same add_
                // call that creates the list, and released in the same step that drops it.
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // Only the Startup field is compared, so a handler that was also added to
                        // another event stays subscribed there.
                        if ((helper.m_StartupDelegate != null) && helper.m_StartupDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Registers a Quit handler with its own helper and cookie. An exception from Init or
        /// Advise reaches the caller after the finally block has released the lock.
        /// </summary>
        public void add_Quit(ApplicationEvents_11_QuitEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_QuitDelegate = handler;
                // From this point the helper counts toward the shared list, so it alone is enough
                // to keep the connection point from being released.
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        public void remove_Quit(ApplicationEvents_11_QuitEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_QuitDelegate != null) && helper.m_QuitDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The connection point is non-null here: the list is non-null, and
                            // both are set and cleared together under the same lock.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                // After this, a later remove_ of any event returns at the list
                                // null check, and a later add_ starts again from Init.
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one AdvancedSearchComplete subscription using the shared connection point, which is
        /// looked up first if it is not already held.
        /// </summary>
        public void add_AdvancedSearchComplete(ApplicationEvents_11_AdvancedSearchCompleteEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_AdvancedSearchCompleteDelegate = handler;
                // Appending under the lock keeps the list and the set of advised cookies
                // consistent for later removals.
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first AdvancedSearchComplete helper equal to handler. Other matches stay
        /// subscribed.
        /// </summary>
        public void remove_AdvancedSearchComplete(ApplicationEvents_11_AdvancedSearchCompleteEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_AdvancedSearchCompleteDelegate != null) && helper.m_AdvancedSearchCompleteDelegate.Equals(handler)) {
                            // RemoveAt shifts later entries down by one. That does not matter here
                            // because the loop exits right after.
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Stores the handler in the AdvancedSearchStopped field of a new helper, advised on the
        /// same connection point as every other event.
        /// </summary>
        public void add_AdvancedSearchStopped(ApplicationEvents_11_AdvancedSearchStoppedEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_AdvancedSearchStoppedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes at most one AdvancedSearchStopped subscription per call, the first one whose
        /// delegate equals handler.
        /// </summary>
        public void remove_AdvancedSearchStopped(ApplicationEvents_11_AdvancedSearchStoppedEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_AdvancedSearchStoppedDelegate != null) && helper.m_AdvancedSearchStoppedDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: if this is the only subscription left, count is 1, so after
                            // Unadvise the connection point is released and both fields go back to
                            // null.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Registers one MAPILogonComplete helper. The container is asked for the connection point
        /// here, through Init, and not in the constructor.
        /// </summary>
        public void add_MAPILogonComplete(ApplicationEvents_11_MAPILogonCompleteEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // This helper can later be matched only through its MAPILogonComplete field.
                sinkHelper.m_MAPILogonCompleteDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first MAPILogonComplete helper equal to handler. A null list or no match
        /// leaves everything unchanged.
        /// </summary>
        public void remove_MAPILogonComplete(ApplicationEvents_11_MAPILogonCompleteEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // The list holds helpers for all events together, so this scan may pass
                        // over helpers for other events, skipping any whose MAPILogonComplete
                        // field is null.
                        if ((helper.m_MAPILogonCompleteDelegate != null) && helper.m_MAPILogonCompleteDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a NewMailEx handler through a new helper and a new advise connection.
        /// </summary>
        public void add_NewMailEx(ApplicationEvents_11_NewMailExEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_NewMailExDelegate = handler;
                // Only helpers whose Advise succeeded are appended, so every entry in the list
                // carries a cookie that Unadvise can use.
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first NewMailEx helper equal to handler and releases the connection point if
        /// that helper was the last one.
        /// </summary>
        public void remove_NewMailEx(ApplicationEvents_11_NewMailExEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // NewMailEx and NewMail use separate delegate fields, and each remove_
                        // method tests only its own field. Removing a handler from one event
                        // therefore leaves it attached to the other.
                        if ((helper.m_NewMailExDelegate != null) && helper.m_NewMailExDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes an AttachmentContextMenuDisplay handler, calling Init first if the connection
        /// point is not currently held.
        /// </summary>
        public void add_AttachmentContextMenuDisplay(ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // The delegate goes into the helper's AttachmentContextMenuDisplay field, which
                // remove_AttachmentContextMenuDisplay later compares against.
                sinkHelper.m_AttachmentContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first AttachmentContextMenuDisplay helper equal to handler.
        /// </summary>
        public void remove_AttachmentContextMenuDisplay(ApplicationEvents_11_AttachmentContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_AttachmentContextMenuDisplayDelegate != null) && helper.m_AttachmentContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise needs the exact cookie that Advise returned. Passing the
                            // helper's own m_dwCookie ties this call to the one connection created
                            // for it.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one FolderContextMenuDisplay subscription. Calling it twice with the same handler
        /// needs two removes to undo.
        /// </summary>
        public void add_FolderContextMenuDisplay(ApplicationEvents_11_FolderContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_FolderContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first FolderContextMenuDisplay helper equal to handler.
        /// </summary>
        public void remove_FolderContextMenuDisplay(ApplicationEvents_11_FolderContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    // The count is read while the lock is held, so no other add or remove can
                    // change the list before this loop ends.
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_FolderContextMenuDisplayDelegate != null) && helper.m_FolderContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a StoreContextMenuDisplay handler with its own helper and cookie on the
        /// shared connection point.
        /// </summary>
        public void add_StoreContextMenuDisplay(ApplicationEvents_11_StoreContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                // The remove_StoreContextMenuDisplay scan matches this helper through this field.
                sinkHelper.m_StoreContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first StoreContextMenuDisplay helper equal to handler. Other helpers for the
        /// same handler stay advised.
        /// </summary>
        public void remove_StoreContextMenuDisplay(ApplicationEvents_11_StoreContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_StoreContextMenuDisplayDelegate != null) && helper.m_StoreContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // The connection point is released only when the helper just removed
                            // was the last one in the list, whatever its event.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a ShortcutContextMenuDisplay handler, making the shared connection point
        /// available first if needed.
        /// </summary>
        public void add_ShortcutContextMenuDisplay(ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ShortcutContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ShortcutContextMenuDisplay helper equal to handler.
        /// </summary>
        public void remove_ShortcutContextMenuDisplay(ApplicationEvents_11_ShortcutContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // The field null test runs before Equals, so helpers that have no
                        // ShortcutContextMenuDisplay delegate are passed over safely.
                        if ((helper.m_ShortcutContextMenuDisplayDelegate != null) && helper.m_ShortcutContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one ViewContextMenuDisplay subscription, with its own advise cookie.
        /// </summary>
        public void add_ViewContextMenuDisplay(ApplicationEvents_11_ViewContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ViewContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ViewContextMenuDisplay helper equal to handler. A call with no
        /// subscriptions at all returns without doing anything.
        /// </summary>
        public void remove_ViewContextMenuDisplay(ApplicationEvents_11_ViewContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_ViewContextMenuDisplayDelegate != null) && helper.m_ViewContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                // Releasing here and setting the field to null means the next
                                // subscription, of any event, runs FindConnectionPoint again.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes an ItemContextMenuDisplay handler through a new helper and advise connection.
        /// </summary>
        public void add_ItemContextMenuDisplay(ApplicationEvents_11_ItemContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ItemContextMenuDisplayDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ItemContextMenuDisplay helper equal to handler.
        /// </summary>
        public void remove_ItemContextMenuDisplay(ApplicationEvents_11_ItemContextMenuDisplayEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // Equality follows delegate rules, so a new delegate built from the same
                        // target and method as the one added still finds its helper.
                        if ((helper.m_ItemContextMenuDisplayDelegate != null) && helper.m_ItemContextMenuDisplayDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Adds one ContextMenuClose subscription using the same lazy lookup and per-handler advise
        /// as the other add_ methods.
        /// </summary>
        public void add_ContextMenuClose(ApplicationEvents_11_ContextMenuCloseEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ContextMenuCloseDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ContextMenuClose helper equal to handler.
        /// </summary>
        public void remove_ContextMenuClose(ApplicationEvents_11_ContextMenuCloseEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_ContextMenuCloseDelegate != null) && helper.m_ContextMenuCloseDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie that identifies this helper's connection was stored by
                            // add_ContextMenuClose right after its Advise.
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes an ItemLoad handler with its own helper and cookie.
        /// </summary>
        public void add_ItemLoad(ApplicationEvents_11_ItemLoadEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_ItemLoadDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first ItemLoad helper equal to handler, and releases the connection point
        /// when it was the last helper in the list.
        /// </summary>
        public void remove_ItemLoad(ApplicationEvents_11_ItemLoadEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        if ((helper.m_ItemLoadDelegate != null) && helper.m_ItemLoadDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                // Releases this wrapper's reference to the COM connection point
                                // only at the moment the shared list becomes empty.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Subscribes a BeforeFolderSharingDialog handler, the last event handled by this provider,
        /// in the same way as the others.
        /// </summary>
        public void add_BeforeFolderSharingDialog(ApplicationEvents_11_BeforeFolderSharingDialogEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_ConnectionPoint == null) {
                    Init();
                }
                ApplicationEvents_11_SinkHelper sinkHelper = new ApplicationEvents_11_SinkHelper();
                int pdwCookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                sinkHelper.m_dwCookie = pdwCookie;
                sinkHelper.m_BeforeFolderSharingDialogDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first BeforeFolderSharingDialog helper equal to handler.
        /// </summary>
        public void remove_BeforeFolderSharingDialog(ApplicationEvents_11_BeforeFolderSharingDialogEventHandler handler) {
            Monitor.Enter(this);
            try {
                if (m_aEventSinkHelpers != null) {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++) {
                        ApplicationEvents_11_SinkHelper helper = (ApplicationEvents_11_SinkHelper) m_aEventSinkHelpers[i];
                        // As in every remove_ method, only this event's own field is compared, and
                        // at most one helper is removed.
                        if ((helper.m_BeforeFolderSharingDialogDelegate != null) && helper.m_BeforeFolderSharingDialogDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            } finally {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// container must implement IConnectionPointContainer, or the cast throws
        /// InvalidCastException. No connection is made until the first add.
        /// </summary>
        public ApplicationEvents_11_EventProvider(object container) {
            // Only the reference is stored. The connection point is looked up from it later by
            // Init, possibly several times.
            m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }
        /// <summary>
        /// Runs Finalize and then tells the garbage collector not to call the finalizer for this
        /// object, so that step is not run a second time.
        /// </summary>
        public void Dispose() {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
