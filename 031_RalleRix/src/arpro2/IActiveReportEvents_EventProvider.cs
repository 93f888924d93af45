/*
 * Bridges the COM connection-point events of one event source to .NET delegates. Each add_ method
 * takes the instance lock, looks up the connection point through the container given to the
 * constructor if none is cached, creates a new sink helper, calls Advise to get a cookie, and
 * appends the helper to one list shared by all twenty event kinds. Each remove_ method scans that
 * list for the first helper whose delegate of the matching kind equals the handler and unadvises
 * its cookie. It releases the connection point when the list held only that helper. The explicit
 * event accessors at the end forward to these methods, and Dispose passes the cached connection
 * point and list to a shared release routine.
 */
namespace arpro2
{
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    using System.Windows.Forms;


    /// <summary>
    /// IActiveReportEvents_EventProvider implements IACtiveReportEvents_Event.
    /// The consumer calls advise to register a connection point callback.
    /// Use IActiveReportEvents_EventProvider as the delegate to handle 
    /// outgoing calls to the connection point. When the delegate is invoked,
    /// it calls all of the listeners to the connection point.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    internal sealed partial class IActiveReportEvents_EventProvider : IActiveReportEvents_Event,IDisposable
    {

        // Private data members.
        // Private member to hold the container for the IConnectionPoint.
        private IConnectionPointContainer m_ConnectionPointContainer;

        // Connection cookies for the event.
        private ArrayList m_aEventSinkHelpers = null;

        // Outgoing interface's IConnectionPoint. 
        private IConnectionPoint m_ConnectionPoint = null;


        /// <summary>
        /// Called only from add_ methods, while the lock is held and the connection point field is
        /// null. It resolves the connection point for the event interface and then replaces the
        /// list field with a new, empty list. Because every add_ method checks the connection point
        /// field rather than the list, this runs once per subscribed period: once before the first
        /// subscription and again after the last helper has been removed.
        /// </summary>
        private void Init()
        {
            // Kept local so the field is assigned only after FindConnectionPoint returns. If the
            // lookup throws, m_ConnectionPoint stays null and the next add_ call runs Init again
            // instead of using a half-set state.
            IConnectionPoint connectionPoint = null;

            // These 16 bytes are the identifier handed to the container to select the connection
            // point. The Guid(byte[]) constructor throws ArgumentException unless the array has
            // exactly 16 entries, so the table must keep that length.
            byte[] guid = new byte[] { 
                            0x22,0x28,0x28,0x82,0x17,0xc0,0xd0,0x11,0xa8,
                            0x7c,0x00,0xa0,0xc9,0x0f,0x29,0xfc };

            // Stored in a variable because FindConnectionPoint takes the identifier by ref, and a
            // ref argument must be an assignable location rather than an expression.
            Guid TGuid = new Guid(guid);

            // In the ComTypes declaration this method returns void, so a failing result from the
            // container surfaces as an exception. That exception passes through the calling add_
            // method, whose finally block still exits the monitor.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref TGuid, out connectionPoint);

            // Assigned only after a lookup that did not throw. From here on the add_ methods skip
            // Init until a remove_ method or Dispose changes this field.
            this.m_ConnectionPoint = connectionPoint;

            // Each new connection point starts with an empty list. The remove_ methods read this
            // list's Count to decide when the connection point itself can be released, so the list
            // and the connection point are created and cleared as a pair.
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        
        #region IActiveReportEvents_Event Members

        /// <summary>
        /// Registers one ReportStart handler as its own advise connection. Each call creates a new
        /// helper and a new cookie, even when the same delegate is passed again, so a delegate
        /// added twice must be removed twice before the source stops calling it.
        /// </summary>
        public void add_ReportStart(IActiveReportEvents_ReportStartEventHandler handler)
        {

            // The provider instance is the lock object for all forty add_ and remove_ methods.
            // This makes the lazy Init, the Advise and the list update one step relative to any
            // other subscription change on the same provider.
            Monitor.Enter(this);
            try
            {
                // The connection point is null before the first subscription and again after the
                // last helper of any kind has been removed. This one check therefore both creates
                // the connection point and re-creates it.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                // The helper is the sink object passed to Advise, and the source makes its event
                // calls on it. One helper serves exactly one delegate, which is what lets removal
                // find a single subscription by comparing delegates.
                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // If Advise throws, the helper is never added to the list and the finally block
                // still exits the monitor. A connection point found by Init on this call stays
                // cached for the next attempt.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                // The cookie is kept on the helper because Unadvise needs the exact value this
                // Advise returned. Removal finds the helper by delegate and then uses this stored
                // cookie.
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_ReportStartDelegate = handler;

                // Appended to the list shared by every event kind. As a result the list's Count
                // covers all subscriptions on the provider, not just the ReportStart ones.
                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                // Runs on success and on exception alike, so a failed Init or Advise never leaves
                // the monitor held by this thread.
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Undoes one earlier add_ReportStart for an equal delegate. The call has no effect when no
        /// list exists or when no ReportStart helper holds an equal delegate. A null handler is
        /// never matched because of the null check below.
        /// </summary>
        public void remove_ReportStart(IActiveReportEvents_ReportStartEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count is read once, under the lock, and also used after RemoveAt to test
                    // whether this was the last helper. The loop can use it as its bound because
                    // it breaks right after the single RemoveAt, so the shortened list is never
                    // indexed past its new end.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        // The list mixes helpers of every event kind. Only the ReportStart
                        // delegate slot is compared here, so a helper created by add_PageEnd with
                        // the same method is not touched.
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_ReportStartDelegate != null
                            && SinkHelper.m_ReportStartDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The helper is taken out of the list before Unadvise is called. If
                            // Unadvise throws, the list no longer holds the helper, the connection
                            // point stays cached, and finally still exits the monitor.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // count is the list size before RemoveAt, so the release happens
                                // only when this helper was the sole subscription of any kind.
                                // Example: with one ReportStart helper and one PageEnd helper,
                                // removing ReportStart sees count 2 and keeps the connection
                                // point; removing PageEnd afterwards sees count 1 and releases it.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                // Clearing the field sends the next add_ call of any kind back
                                // through Init, which looks up the connection point again.
                                this.m_ConnectionPoint = null;
                                // Nulled together with the connection point, so the null check on
                                // the list at the top of every remove_ method turns later removals
                                // into no-ops until a new add_ call runs Init.
                                this.m_aEventSinkHelpers = null;
                            }

                            // Stops after the first match. Of several equal ReportStart
                            // subscriptions, only the earliest one in the list is removed per
                            // call.
                            break;
                        }
                    }
                }
            }
            finally
            {
                // Exits the monitor taken at entry, including when Unadvise or ReleaseComObject
                // throws.
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a ReportEnd handler through its own helper and cookie. Init runs only when the
        /// connection point is null, so only the first subscription of any kind pays for the
        /// container lookup; later ones reuse the cached connection point.
        /// </summary>
        public void add_ReportEnd(IActiveReportEvents_ReportEndEventHandler handler)
        {

            // Monitor.Enter comes before the try, so the Monitor.Exit in finally runs only once
            // the monitor has actually been taken.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                // A new helper per call keeps one cookie per delegate. This is what lets
                // remove_ReportEnd unadvise exactly one subscription and leave the others in
                // place.
                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Advise receives the helper as the sink and returns the cookie through the out
                // parameter. The 0 set just above is only an initial value that this call
                // overwrites.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                // Only the ReportEnd slot is set on this helper. When scanning, remove_ReportEnd
                // looks at this slot alone.
                SinkHelper.m_ReportEndDelegate = handler;

                // Example: after two add_ReportEnd calls with the same delegate, the list holds
                // two helpers, each carrying the cookie its own Advise returned.
                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Drops only the first helper whose ReportEnd delegate equals handler. The connection point
        /// is released when that leaves the shared list empty.
        /// </summary>
        public void remove_ReportEnd(IActiveReportEvents_ReportEndEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The total number of helpers of all kinds at entry. It is compared with 1
                    // after a match to decide whether the whole connection point can go.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        // The ArrayList is untyped, so each element is cast back. Within this
                        // class, only the add_ methods put items into the list, and each one adds
                        // an IActiveReportEvents_SinkHelper.
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_ReportEndDelegate != null
                            && SinkHelper.m_ReportEndDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Within the add_ and remove_ methods, the connection point field is
                            // non-null whenever the list is non-null, because Init sets both and
                            // removal clears both. The dereference here relies on that pairing.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // ReleaseComObject drops this wrapper's reference to the COM
                                // connection point. The wrapper must not be used afterwards, which
                                // is why the field is cleared on the next line.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            // Example: the list holds ReportEnd h, PageStart p, ReportEnd h.
                            // Removing h takes index 0 and stops, leaving PageStart p and
                            // ReportEnd h; because count was 3, nothing is released.
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes one PageStart handler. Apart from the delegate slot it fills, its steps are
        /// the same as in the other add_ methods, so any change to one of them has to be carried
        /// into all twenty to keep the shared list consistent.
        /// </summary>
        public void add_PageStart(IActiveReportEvents_PageStartEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                // Init throws if the container lookup fails. The exception reaches the code that
                // used += after finally has exited the monitor, and no helper is created.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Advise is called before the helper is stored, so every helper that reaches the
                // list holds a cookie from a successful Advise on the current connection point.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                // The handler is set on the helper after Advise returns, once the helper has
                // already been registered with the source.
                SinkHelper.m_PageStartDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one PageStart subscription found by delegate equality. Delegate.Equals compares
        /// target and method, so a separately created delegate for the same method on the same
        /// object still matches the one that was added.
        /// </summary>
        public void remove_PageStart(IActiveReportEvents_PageStartEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Read under the lock, so no add_ call can append a helper between this read
                    // and the loop that uses it.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_PageStartDelegate != null
                            && SinkHelper.m_PageStartDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise receives the cookie stored on the helper, not a list index.
                            // Which connection is torn down therefore does not depend on where the
                            // helper sat in the list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: a single PageStart helper in the list gives count 1.
                                // After Unadvise the connection point is released and the provider
                                // returns to its unsubscribed state.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Adds a PageEnd subscriber. There is no duplicate check, so passing a delegate that is
        /// already registered advises a second connection.
        /// </summary>
        public void add_PageEnd(IActiveReportEvents_PageEndEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Passing the managed helper to Advise exposes it to COM through a COM callable
                // wrapper. The source's reference keeps the helper reachable until its cookie is
                // unadvised.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_PageEndDelegate = handler;

                // The list is the only place the cookie for this subscription is kept, so it is
                // what remove_PageEnd and Dispose have to work with.
                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first PageEnd helper holding an equal delegate, leaving helpers of other
        /// kinds and later duplicates in place.
        /// </summary>
        public void remove_PageEnd(IActiveReportEvents_PageEndEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Captured before RemoveAt, so the comparison with 1 below refers to the size
                    // the list had when this call began.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_PageEndDelegate != null
                            && SinkHelper.m_PageEndDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // If Unadvise throws, ReleaseComObject and the clearing of the fields
                            // are skipped. The connection point then stays cached, but the helper
                            // is already gone from the list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Reached only when the list held a single helper, so no other
                                // subscription still depends on this connection point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a NoData handler. A null handler is accepted and advised, but no remove_NoData
        /// call can match it later because removal skips null delegate slots.
        /// </summary>
        public void add_NoData(IActiveReportEvents_NoDataEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                // A fresh provider has no connection point, so the first add_ call of any kind
                // reaches Init through this check.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Failure here leaves the list unchanged. Other subscriptions already advised on
                // the same connection point keep working.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                // The delegate stored here is the value the matching remove_NoData compares
                // against with Equals.
                SinkHelper.m_NoDataDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Does nothing when the list is null, which is the state before the first add_ call and
        /// after the last removal.
        /// </summary>
        public void remove_NoData(IActiveReportEvents_NoDataEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The loop covers helpers of all kinds; the NoData slot check is what narrows
                    // it down to this event.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_NoDataDelegate != null
                            && SinkHelper.m_NoDataDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The cookie links this helper to its Advise call; after Unadvise the
                            // source no longer calls this helper.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Releasing here pairs with the lookup done in Init. The next
                                // subscription of any kind performs a new lookup.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            // Without this break, the loop would keep indexing up to the old count
                            // after RemoveAt had shortened the list.
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a PrintProgress handler with its own helper. Every add_ method appends to the
        /// same list, so PrintProgress helpers sit among helpers for other events in the order they
        /// were added.
        /// </summary>
        public void add_PrintProgress(IActiveReportEvents_PrintProgressEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                // Tests the connection point rather than the list. The remove_ methods clear both
                // together, so either test would detect the unsubscribed state.
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The out cookie is what remove_PrintProgress later hands to Unadvise.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                // Only this slot is written; the helper is dedicated to this one PrintProgress
                // delegate.
                SinkHelper.m_PrintProgressDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Example: the list holds one KeyDown helper k, and only its KeyDown slot holds a
        /// delegate. remove_PrintProgress(p) checks index 0, finds no equal PrintProgress delegate,
        /// and ends the loop without any Unadvise or release.
        /// </summary>
        public void remove_PrintProgress(IActiveReportEvents_PrintProgressEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // A count of 0 cannot reach the loop in practice, because the list is set to
                    // null whenever its last helper is removed.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_PrintProgressDelegate != null
                            && SinkHelper.m_PrintProgressDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Runs only for the first matching helper, so exactly one Advise is
                            // undone per call.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Released only when this was the last subscription of every kind,
                                // not merely the last PrintProgress one.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers an Error handler through a new helper and cookie. Like every add_ method, it
        /// serialises on the instance lock with all other subscription changes.
        /// </summary>
        public void add_Error(IActiveReportEvents_ErrorEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Each Advise yields a separate connection, so two Error handlers mean two
                // separate calls from the source per event, one into each helper.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                // The Error slot is the one remove_Error compares. Subscriptions of other kinds on
                // the same helper type are not affected.
                SinkHelper.m_ErrorDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one Error subscription. The first helper in list order with an equal Error
        /// delegate is the one unadvised.
        /// </summary>
        public void remove_Error(IActiveReportEvents_ErrorEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Includes helpers added through any of the twenty add_ methods.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_ErrorDelegate != null
                            && SinkHelper.m_ErrorDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The list has already been shortened at this point, so the helper is
                            // gone from the list even if the source rejects the cookie.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // The field is cleared right after this call because the released
                                // wrapper must not be reused by a later add_ or remove_ call.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a ToolbarClick handler. The connection point looked up by Init is shared by
        /// every event kind, so this Advise adds one more connection to the same outgoing
        /// interface.
        /// </summary>
        public void add_ToolbarClick(IActiveReportEvents_ToolbarClickEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Called while holding the lock. A call from the source that arrives on another
                // thread and needs this lock would wait until the subscription step finishes.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_ToolbarClickDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one ToolbarClick subscription matched by delegate equality.
        /// </summary>
        public void remove_ToolbarClick(IActiveReportEvents_ToolbarClickEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The loop bound equals the list size at entry. Breaking after the match keeps
                    // the index within bounds once one element is removed.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_ToolbarClickDelegate != null
                            && SinkHelper.m_ToolbarClickDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvise is made on the same connection point on which the cookie
                            // was obtained, since removal clears the connection point only
                            // together with the list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: the list holds one ToolbarClick helper and one KeyUp
                                // helper. Removing ToolbarClick sees count 2, so only the cookie
                                // is unadvised and the KeyUp subscription keeps its connection
                                // point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a TOCClick handler with its own helper and cookie. Init may run here when this
        /// is the first subscription since construction or since the last removal.
        /// </summary>
        public void add_TOCClick(IActiveReportEvents_TOCClickEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // On success the connection point holds the helper as a sink until this cookie is
                // unadvised.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_TOCClickDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one TOCClick subscription. It returns quietly when nothing matches, so the
        /// event's -= operator can be used with a handler that was never added.
        /// </summary>
        public void remove_TOCClick(IActiveReportEvents_TOCClickEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_TOCClickDelegate != null
                            && SinkHelper.m_TOCClickDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvises the specific connection made by the matching add_TOCClick
                            // call, using the cookie it stored.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Only when the scanned list held this single helper does the
                                // provider give up its connection point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a TOCSelChange handler. The new helper is appended at the end of the list,
        /// after helpers from earlier subscriptions of any kind.
        /// </summary>
        public void add_TOCSelChange(IActiveReportEvents_TOCSelChangeEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The cookie comes back through the out parameter and is moved onto the helper on
                // the next line.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_TOCSelChangeDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first TOCSelChange helper whose delegate equals handler.
        /// </summary>
        public void remove_TOCSelChange(IActiveReportEvents_TOCSelChangeEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Captured under the lock together with the scan, so the size and the contents
                    // agree for the whole loop.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_TOCSelChangeDelegate != null
                            && SinkHelper.m_TOCSelChangeDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The removal from the list comes first, then the Unadvise, so the
                            // list reflects the change even if the source fails to unadvise.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: after one add_TOCSelChange on a fresh provider, the
                                // list has one helper; removing it sees count 1 and releases the
                                // connection point.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a KeyDown handler. Each call advises separately, so the number of KeyDown
        /// helpers equals the number of KeyDown additions not yet removed.
        /// </summary>
        public void add_KeyDown(IActiveReportEvents_KeyDownEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // An exception here leaves no KeyDown helper behind, and the lock is exited by
                // finally.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_KeyDownDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one KeyDown subscription matched with Delegate.Equals against the stored slot.
        /// </summary>
        public void remove_KeyDown(IActiveReportEvents_KeyDownEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Total helpers of all kinds, used both as the loop bound and in the
                    // last-helper test.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_KeyDownDelegate != null
                            && SinkHelper.m_KeyDownDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // After this call the source no longer calls this helper for its
                            // cookie.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Shared release point: reached only when count was 1 before
                                // RemoveAt.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a KeyUp handler. Its helper joins the single shared list, where remove_KeyUp
        /// later finds it by comparing the KeyUp slot.
        /// </summary>
        public void add_KeyUp(IActiveReportEvents_KeyUpEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Advise before storing keeps unadvised helpers out of the list.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_KeyUpDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first KeyUp helper with an equal delegate; later equal helpers stay
        /// subscribed.
        /// </summary>
        public void remove_KeyUp(IActiveReportEvents_KeyUpEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count as of entry; not refreshed after RemoveAt.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_KeyUpDelegate != null
                            && SinkHelper.m_KeyUpDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvised with its own cookie, independent of the helper's position
                            // in the list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: the list holds only KeyUp u. Removing u gives count 1,
                                // so the connection point is released and both fields become null.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a KeyPress handler through a new helper and its own Advise connection.
        /// </summary>
        public void add_KeyPress(IActiveReportEvents_KeyPressEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The cookie obtained here is the only handle for ending this one subscription.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_KeyPressDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one KeyPress subscription. A null handler passed here matches nothing, because
        /// null slots are skipped.
        /// </summary>
        public void remove_KeyPress(IActiveReportEvents_KeyPressEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Read inside the lock, like every other list access in this class.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_KeyPressDelegate != null
                            && SinkHelper.m_KeyPressDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Undoes the Advise made by the matching add_KeyPress call.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Only the last remaining helper triggers the release. Earlier
                                // removals leave the connection point cached for the remaining
                                // subscriptions.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a PrintAborted handler. Repeated subscription with the same delegate creates
        /// repeated connections.
        /// </summary>
        public void add_PrintAborted(IActiveReportEvents_PrintAbortedEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The helper becomes the sink for this connection; its PrintAborted slot is set
                // next.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_PrintAbortedDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one PrintAborted subscription, searching the shared list from the start.
        /// </summary>
        public void remove_PrintAborted(IActiveReportEvents_PrintAbortedEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Taken before any removal so the later last-helper test sees the original
                    // size.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_PrintAbortedDelegate != null
                            && SinkHelper.m_PrintAbortedDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // If the source rejects the cookie, the exception passes through after
                            // the helper has left the list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: the list holds PrintAborted a and FetchData f. Removing
                                // a sees count 2, so no release; a later removal of f sees count 1
                                // and releases.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a DataInitialize handler through a new helper and cookie, creating the
        /// connection point first if none is cached.
        /// </summary>
        public void add_DataInitialize(IActiveReportEvents_DataInitializeEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Connects the helper to the source; the returned cookie is saved on it
                // immediately.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_DataInitializeDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first DataInitialize helper whose delegate equals the handler.
        /// </summary>
        public void remove_DataInitialize(IActiveReportEvents_DataInitializeEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Count across all event kinds at entry.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_DataInitializeDelegate != null
                            && SinkHelper.m_DataInitializeDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Ends exactly one DataInitialize connection.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Releases the connection point only when no helper of any kind
                                // remained before this removal.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a FetchData handler. Init runs only when no connection point is cached.
        /// </summary>
        public void add_FetchData(IActiveReportEvents_FetchDataEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Adds a new connection even if an equal FetchData delegate is already registered.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_FetchDataDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one FetchData subscription; equal duplicates need one call each.
        /// </summary>
        public void remove_FetchData(IActiveReportEvents_FetchDataEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Serves as the loop bound and as the size checked against 1 below.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_FetchDataDelegate != null
                            && SinkHelper.m_FetchDataDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Uses the cookie saved by add_FetchData for this helper.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: two equal FetchData subscriptions give count 2 on the
                                // first removal, so no release; the second removal sees count 1
                                // and releases.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a hyperLink handler through its own helper, using the lowercase event name
        /// exactly as the interface declares it.
        /// </summary>
        public void add_hyperLink(IActiveReportEvents_hyperLinkEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // A failure here leaves the list and any other subscriptions unchanged.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_hyperLinkDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first hyperLink helper whose delegate equals handler.
        /// </summary>
        public void remove_hyperLink(IActiveReportEvents_hyperLinkEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The list spans every event kind, so this size can exceed the number of
                    // hyperLink helpers.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_hyperLinkDelegate != null
                            && SinkHelper.m_hyperLinkDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Tears down the connection whose cookie was stored at add time.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Reached only if the list held only this hyperLink helper.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a MouseOver handler with a new helper and its own Advise.
        /// </summary>
        public void add_MouseOver(IActiveReportEvents_MouseOverEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The helper is registered with the source before its delegate slot is filled.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_MouseOverDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes the first MouseOver helper holding an equal delegate.
        /// </summary>
        public void remove_MouseOver(IActiveReportEvents_MouseOverEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Read once under the lock at entry.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_MouseOverDelegate != null
                            && SinkHelper.m_MouseOverDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The helper has already left the list, so a failure here does not
                            // leave it behind.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Releases the connection point once the last subscription of any
                                // kind is gone.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Registers a FindProgress handler through a new helper and cookie.
        /// </summary>
        public void add_FindProgress(IActiveReportEvents_FindProgressEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // Each successful call adds one connection and one list entry.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_FindProgressDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one FindProgress subscription matched by delegate equality.
        /// </summary>
        public void remove_FindProgress(IActiveReportEvents_FindProgressEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Size of the shared list at entry, used for the last-helper test.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_FindProgressDelegate != null
                            && SinkHelper.m_FindProgressDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Ends the FindProgress connection made by the matching add call.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // Example: if the list held FindProgress g alone, count is 1 and
                                // the connection point is released here.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Subscribes a PromptDialogClosed handler, the last of the twenty event kinds. It follows
        /// the same lock, Init, Advise and append steps as the others.
        /// </summary>
        public void add_PromptDialogClosed(IActiveReportEvents_PromptDialogClosedEventHandler handler)
        {

            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                IActiveReportEvents_SinkHelper SinkHelper = new IActiveReportEvents_SinkHelper();
                Int32 cookie = 0;

                // The helper becomes a sink on the shared connection point; the returned cookie is
                // stored on it.
                this.m_ConnectionPoint.Advise(SinkHelper, out cookie);
                SinkHelper.m_dwCookie = cookie;
                SinkHelper.m_PromptDialogClosedDelegate = handler;

                this.m_aEventSinkHelpers.Add(SinkHelper);

            }
            finally
            {
                Monitor.Exit(this);
            }
        }


        /// <summary>
        /// Removes one PromptDialogClosed subscription, the first equal one in list order.
        /// </summary>
        public void remove_PromptDialogClosed(IActiveReportEvents_PromptDialogClosedEventHandler handler)
        {

            Monitor.Enter(this);

            try
            {
                // if we have a connection point.
                if (this.m_aEventSinkHelpers != null)
                {
                    // Counts helpers of all kinds, not only PromptDialogClosed ones.
                    Int32 count = this.m_aEventSinkHelpers.Count;
                    for (Int32 i = 0; i < count; i++)
                    {
                        IActiveReportEvents_SinkHelper SinkHelper = (IActiveReportEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // if we found the sink helper with the matching delegate, 
                        // then unhook the connection point.
                        if (SinkHelper.m_PromptDialogClosedDelegate != null
                            && SinkHelper.m_PromptDialogClosedDelegate.Equals(handler))
                        {
                            // unadvise the connection point.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Unadvises with the stored cookie after removing the helper from the
                            // list.
                            this.m_ConnectionPoint.Unadvise(SinkHelper.m_dwCookie);

                            // If this is the last one, then release the connection point and
                            // set the array list to null.
                            if (count == 1)
                            {
                                // The last helper of any kind releases the connection point, and
                                // both fields are cleared below.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        #endregion


        #region Constructors

        /// <summary>
        /// Stores the container and nothing else; no connection point is looked up until the first
        /// add_ call. The cast throws InvalidCastException when the object does not implement
        /// IConnectionPointContainer, while a null container passes the cast and causes the first
        /// Init to throw NullReferenceException.
        /// </summary>
        public IActiveReportEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        #endregion

        #region IDisposable Members

        /// <summary>
        /// Passes the connection point and the list by reference, so the release routine can read
        /// and reset the fields themselves. The provider instance is passed along as well.
        /// </summary>
        [SuppressMessage("Microsoft.Usage", "CA2215:DisposeMethodsShouldCallBaseClassDispose", Justification = "Known issue when implementing IDisposable, refer to FxCop rule remarks")]
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            // Tells the runtime not to run a finalizer for this object once Dispose has handled
            // the release.
            GC.SuppressFinalize(this);
        }

        #endregion
        /// <summary>
        /// Explicit interface events are reachable only through an IActiveReportEvents_Event
        /// reference. Each accessor forwards to the matching add_ or remove_ method, so += and -=
        /// on the interface go through the lock and advise logic above.
        /// </summary>
        event IActiveReportEvents_ReportStartEventHandler IActiveReportEvents_Event.ReportStart { add { add_ReportStart(value); } remove { remove_ReportStart(value); } }
        event IActiveReportEvents_ReportEndEventHandler IActiveReportEvents_Event.ReportEnd { add { add_ReportEnd(value); } remove { remove_ReportEnd(value); } }
        event IActiveReportEvents_PageStartEventHandler IActiveReportEvents_Event.PageStart { add { add_PageStart(value); } remove { remove_PageStart(value); } }
        event IActiveReportEvents_PageEndEventHandler IActiveReportEvents_Event.PageEnd { add { add_PageEnd(value); } remove { remove_PageEnd(value); } }
        event IActiveReportEvents_NoDataEventHandler IActiveReportEvents_Event.NoData { add { add_NoData(value); } remove { remove_NoData(value); } }
        /// <summary>
        /// Like every accessor in this block, it forwards value unchanged; null checks and
        /// duplicate handling are left to the add_ and remove_ methods.
        /// </summary>
        event IActiveReportEvents_PrintProgressEventHandler IActiveReportEvents_Event.PrintProgress { add { add_PrintProgress(value); } remove { remove_PrintProgress(value); } }
        event IActiveReportEvents_ErrorEventHandler IActiveReportEvents_Event.Error { add { add_Error(value); } remove { remove_Error(value); } }
        event IActiveReportEvents_ToolbarClickEventHandler IActiveReportEvents_Event.ToolbarClick { add { add_ToolbarClick(value); } remove { remove_ToolbarClick(value); } }
        event IActiveReportEvents_TOCClickEventHandler IActiveReportEvents_Event.TOCClick { add { add_TOCClick(value); } remove { remove_TOCClick(value); } }
        event IActiveReportEvents_TOCSelChangeEventHandler IActiveReportEvents_Event.TOCSelChange { add { add_TOCSelChange(value); } remove { remove_TOCSelChange(value); } }
        /// <summary>
        /// Subscribing KeyDown through the interface creates one helper in the shared list, just as
        /// a direct add_KeyDown call would.
        /// </summary>
        event IActiveReportEvents_KeyDownEventHandler IActiveReportEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event IActiveReportEvents_KeyUpEventHandler IActiveReportEvents_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event IActiveReportEvents_KeyPressEventHandler IActiveReportEvents_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
        event IActiveReportEvents_PrintAbortedEventHandler IActiveReportEvents_Event.PrintAborted { add { add_PrintAborted(value); } remove { remove_PrintAborted(value); } }
        event IActiveReportEvents_DataInitializeEventHandler IActiveReportEvents_Event.DataInitialize { add { add_DataInitialize(value); } remove { remove_DataInitialize(value); } }
        /// <summary>
        /// Unsubscribing here removes at most one FetchData helper per -= operation.
        /// </summary>
        event IActiveReportEvents_FetchDataEventHandler IActiveReportEvents_Event.FetchData { add { add_FetchData(value); } remove { remove_FetchData(value); } }
        event IActiveReportEvents_hyperLinkEventHandler IActiveReportEvents_Event.hyperLink { add { add_hyperLink(value); } remove { remove_hyperLink(value); } }
        event IActiveReportEvents_MouseOverEventHandler IActiveReportEvents_Event.MouseOver { add { add_MouseOver(value); } remove { remove_MouseOver(value); } }
        event IActiveReportEvents_FindProgressEventHandler IActiveReportEvents_Event.FindProgress { add { add_FindProgress(value); } remove { remove_FindProgress(value); } }
        /// <summary>
        /// The last of the twenty forwarding events, one for each add_ and remove_ pair above.
        /// </summary>
        event IActiveReportEvents_PromptDialogClosedEventHandler IActiveReportEvents_Event.PromptDialogClosed { add { add_PromptDialogClosed(value); } remove { remove_PromptDialogClosed(value); } }
    }
}
