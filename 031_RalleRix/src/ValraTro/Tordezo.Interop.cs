/*
 * Bridges COM connection-point events to .NET delegates for four event sources. Each event
 * provider wraps an object cast to IConnectionPointContainer and looks up one connection point by
 * interface ID when the first handler subscribes. For every added handler it creates a fresh sink
 * helper, advises it on that connection point and keeps it, with its cookie, in a list. The COM
 * source then calls the sink helper's interface methods, and each helper forwards only to the
 * single delegate it was given. Removing a handler unadvises its helper, removing the last one
 * releases the connection point so a later subscription looks it up again, and every add and
 * remove on a provider runs under a lock on the provider instance.
 */
namespace ValraTro
{
    using System;
    using VBA;
    using ValraTro;
    using System.Collections;
    using System.Threading;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.InteropServices;

    internal sealed partial class __CSecsEvntDispatch_EventProvider : __CSecsEvntDispatch_Event, IDisposable
    {
        /// <summary>
        /// Source object passed to the constructor; it is kept for the provider's lifetime so Init
        /// can repeat the lookup after the connection point has been released.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers currently advised, in subscription order; Init creates it together with the
        /// connection point, and the remove method sets both back to null when the last helper
        /// goes.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and again after the last remove; the add methods test this
        /// field, not the list, to decide whether Init must run.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for this provider's event interface and starts an empty
        /// helper list. It is called only from an add method while the lock is held. If
        /// FindConnectionPoint throws, neither field is assigned, the exception leaves through the
        /// caller's finally, and the next add tries the lookup again.
        /// </summary>
        void Init()
        {

            IConnectionPoint connectionPoint = null;
            // Guid(byte[]) requires exactly sixteen bytes; together they form the interface ID of
            // the event interface this provider listens to.
            Guid iid = new Guid(new byte[]
			{
				0xA3,
				0x27,
				0xA3,
				0xB1,
				0xCE,
				0x7D,
				0xB9,
				0x48,
				0x86,
				0x7C,
				0x1E,
				0x87,
				0xE0,
				0x9F,
				0x0E,
				0x20
			});
            // The ComTypes signature takes the ID by ref and returns void, so a failing HRESULT
            // surfaces as an exception rather than as a null out value.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // After a full teardown the previous list is already null, so helpers from a released
            // connection point never mix with new ones.
            this.m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Subscribes one handler by advising a new sink helper on the connection point. Every call
        /// makes its own helper and cookie, so adding the same handler twice registers two sinks,
        /// and the handler runs twice per event until it is removed twice.
        /// </summary>
        public void add_FormatValue(__CSecsEvntDispatch_FormatValueEventHandler handler)
        {
            __CSecsEvntDispatch_SinkHelper sinkHelper;
            int cookie;
            // Locks on the provider itself so that Init, Advise and the list update act as one
            // step with respect to removes and other adds on this instance.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    // Lazy setup: the first subscription, or the first one after the last handler
                    // was removed, performs the connection point lookup.
                    this.Init();
                }
                sinkHelper = new __CSecsEvntDispatch_SinkHelper();
                cookie = 0;
                // Advise hands the helper to the COM source, which may call its methods from then
                // on; the returned cookie is the only key that Unadvise accepts later.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // The delegate is stored after Advise, so an event delivered in between reaches a
                // helper whose delegate is still null and does nothing.
                sinkHelper.m_FormatValueDelegate = handler;
                // The helper is listed only after Advise has returned; if Advise throws, the
                // helper is dropped and the list is unchanged.
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                // Runs even when Init or Advise throws, so a failed subscription never leaves the
                // provider locked.
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Unsubscribes the first helper whose delegate equals the handler, using delegate equality
        /// (same method and target). A handler that was never added, or null, matches nothing, and
        /// the call then does nothing. Example with helpers [A, B, C] and handler B: index 0 fails,
        /// index 1 matches, B is removed and unadvised, and because the count was 3 the connection
        /// point stays.
        /// </summary>
        public void remove_FormatValue(__CSecsEvntDispatch_FormatValueEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null before the first add and after the last handler was removed; in that case
                // there is nothing to unsubscribe.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is captured before RemoveAt, so sinkCount is the size before
                    // removal; a value of 1 means the list becomes empty.
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        // Linear scan that stops at the first match, so duplicate subscriptions
                        // need one remove each.
                        while (true)
                        {
                            __CSecsEvntDispatch_SinkHelper sinkHelper = (__CSecsEvntDispatch_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_FormatValueDelegate != null && sinkHelper.m_FormatValueDelegate.Equals(handler))
                            {
                                // RemoveAt shifts later entries down, which does not matter
                                // because the loop exits right after this match.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Other helpers still depend on the connection point, so it stays
                                // open and the list is kept.
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                // With the last helper gone, the runtime wrapper's reference to
                                // the connection point is dropped and both fields are reset,
                                // returning the provider to its initial state so the next add runs
                                // Init again.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                // Reached the end of the list without a match; the list and the
                                // connection point stay as they were.
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        /// Casts the source to IConnectionPointContainer and throws InvalidCastException if it does
        /// not implement it. No connection is made here; that waits for the first handler.
        /// </summary>
        public __CSecsEvntDispatch_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        /// <summary>
        /// Passes the connection point and helper list by reference to a shared release routine, so
        /// that routine can update these fields directly, then suppresses finalization for this
        /// instance.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// The explicit interface event routes += and -= to the add and remove methods, so
        /// subscribers that go through the interface get one sink per handler.
        /// </summary>
        event __CSecsEvntDispatch_FormatValueEventHandler __CSecsEvntDispatch_Event.FormatValue { add { add_FormatValue(value); } remove { remove_FormatValue(value); } }
    }

    /// <summary>
    /// Object handed to the COM source as the sink for the segment handler events.
    /// ClassInterfaceType.None stops COM from generating a class interface, so the source sees only
    /// the implemented event interface, and the type library entry is hidden. One provider add call
    /// fills exactly one of the seven delegate fields and the other six stay null, so a helper acts
    /// only for the event it was created for.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CDefSegHandler_SinkHelper : __CDefSegHandler
    {
        /// <summary>
        /// Each delegate field is set by the matching add method of the provider and compared by
        /// the matching remove method.
        /// </summary>
        public __CDefSegHandler_RequestAccountIdsEventHandler m_RequestAccountIdsDelegate;
        public __CDefSegHandler_RequestSectionMemberValueEventHandler m_RequestSectionMemberValueDelegate;
        public __CDefSegHandler_RequestSegmentValueEventHandler m_RequestSegmentValueDelegate;
        public __CDefSegHandler_RequestDetailCountEventHandler m_RequestDetailCountDelegate;
        public __CDefSegHandler_SegmentValidationFailedEventHandler m_SegmentValidationFailedDelegate;
        public __CDefSegHandler_SetUnboundDefaultSegmentEventHandler m_SetUnboundDefaultSegmentDelegate;
        public __CDefSegHandler_RequestValidationProgressStatusEventHandler m_RequestValidationProgressStatusDelegate;
        /// <summary>
        /// Cookie returned by Advise for this helper; the provider's remove method passes it to
        /// Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The Collection is passed by ref, so the handler can fill it or assign a different
        /// collection, and the COM caller sees that result after the call returns.
        /// </summary>
        public void RequestAccountIds(CSegmentContainer param0, ref Collection param1)
        {
            // With no delegate the call returns at once, and the ref argument goes back unchanged.
            if (m_RequestAccountIdsDelegate != null)
            {
                this.m_RequestAccountIdsDelegate(param0, ref param1);
                return;
            }
        }

        /// <summary>
        /// The section type is passed by value and only the string is ref, so only the string can
        /// carry a result back.
        /// </summary>
        public void RequestSectionMemberValue(CSegmentContainer param0, SegmentDefSectionTypeEnum param1, ref string param2)
        {
            if (this.m_RequestSectionMemberValueDelegate != null)
            {
                this.m_RequestSectionMemberValueDelegate(param0, param1, ref param2);
                return;
            }
        }

        /// <summary>
        /// When the delegate is null, the caller's integer is returned exactly as it came in.
        /// </summary>
        public void RequestSegmentValue(CSegmentContainer param0, ref int param1)
        {
            if (this.m_RequestSegmentValueDelegate != null)
            {
                this.m_RequestSegmentValueDelegate(param0, ref param1);
                return;
            }
        }

        /// <summary>
        /// The only parameter is ref, so whatever the handler assigns is the whole result of the
        /// call.
        /// </summary>
        public void RequestDetailCount(ref int param0)
        {
            if (this.m_RequestDetailCountDelegate != null)
            {
                this.m_RequestDetailCountDelegate(ref param0);
                return;
            }
        }

        /// <summary>
        /// Notification only: the string is passed by value, and nothing flows back to the source.
        /// </summary>
        public void SegmentValidationFailed(string param0)
        {
            if (this.m_SegmentValidationFailedDelegate != null)
            {
                this.m_SegmentValidationFailedDelegate(param0);
                return;
            }
        }

        /// <summary>
        /// Both arguments are passed by value, so the source gets nothing back from the handler.
        /// </summary>
        public void SetUnboundDefaultSegment(CSegmentContainer param0, int param1)
        {
            if (this.m_SetUnboundDefaultSegmentDelegate != null)
            {
                this.m_SetUnboundDefaultSegmentDelegate(param0, param1);
                return;
            }
        }

        /// <summary>
        /// The ref string lets the handler supply text back to the source; with no handler, the
        /// original string is kept.
        /// </summary>
        public void RequestValidationProgressStatus(CSegmentContainer param0, ref string param1)
        {
            if (this.m_RequestValidationProgressStatusDelegate != null)
            {
                this.m_RequestValidationProgressStatusDelegate(param0, ref param1);
                return;
            }
        }

        /// <summary>
        /// Internal constructor, so only code in this assembly, such as the provider's add methods,
        /// creates helpers. The assignments repeat the default values the runtime already sets.
        /// </summary>
        internal __CDefSegHandler_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_RequestAccountIdsDelegate = null;
            this.m_RequestSectionMemberValueDelegate = null;
            this.m_RequestSegmentValueDelegate = null;
            this.m_RequestDetailCountDelegate = null;
            this.m_SegmentValidationFailedDelegate = null;
            this.m_SetUnboundDefaultSegmentDelegate = null;
            this.m_RequestValidationProgressStatusDelegate = null;
        }

    }

    internal sealed partial class __CDefSegHandler_EventProvider : __CDefSegHandler_Event, IDisposable
    {
        /// <summary>
        /// Source object kept so the connection point can be looked up again after a full teardown.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// A single list is shared by all seven events, so a helper for any of them keeps the
        /// connection point alive.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// One connection point serves all seven events because they belong to one event interface.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Same lazy lookup as the FormatValue provider, using this provider's own event interface
        /// ID.
        /// </summary>
        void Init()
        {

            IConnectionPoint connectionPoint = null;
            // Sixteen bytes, the length Guid(byte[]) demands; any other length would throw
            // ArgumentException.
            Guid iid = new Guid(new byte[]
			{
				0x34,
				0xA6,
				0xC7,
				0x0F,
				0xE6,
				0x2E,
				0x3F,
				0x42,
				0x9E,
				0xF0,
				0x1E,
				0x2A,
				0x03,
				0x70,
				0x22,
				0x30
			});
            // Throws on failure, leaving both fields untouched so the provider stays
            // uninitialized.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        #region __CDefSegHandler_Event RequestAccountIds
        /// <summary>
        /// Subscribes a RequestAccountIds handler. Because the list is shared, the first add for
        /// any of the seven events runs Init, and later adds for other events reuse the same
        /// connection point.
        /// </summary>
        public void add_RequestAccountIds(__CDefSegHandler_RequestAccountIdsEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                // The source may call RequestAccountIds and every other method on this helper, but
                // only RequestAccountIds acts, because only that delegate is set.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_RequestAccountIdsDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The scan skips helpers of other events because their m_RequestAccountIdsDelegate is
        /// null. Example: with helpers [SegmentValidationFailed X, RequestAccountIds Y], removing Y
        /// finds it at index 1; the count was 2, so the connection point stays for X.
        /// </summary>
        public void remove_RequestAccountIds(__CDefSegHandler_RequestAccountIdsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_RequestAccountIdsDelegate != null && sinkHelper.m_RequestAccountIdsDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // sinkCount counts helpers for all seven events, so the connection
                                // point is released only when no handler for any event remains.
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                // Teardown when this was the only helper of any kind; the next add
                                // for any event performs a new lookup.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event RequestSectionMemberValue
        /// <summary>
        /// Same pattern for RequestSectionMemberValue; the lock on the provider also serializes
        /// this with the adds and removes of the other six events.
        /// </summary>
        public void add_RequestSectionMemberValue(__CDefSegHandler_RequestSectionMemberValueEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                // The cookie is stored before the helper is listed, so every listed helper carries
                // the cookie that Unadvise needs.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_RequestSectionMemberValueDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one RequestSectionMemberValue subscription; if no helper carries an equal
        /// delegate, the scan ends at the end of the list and nothing changes.
        /// </summary>
        public void remove_RequestSectionMemberValue(__CDefSegHandler_RequestSectionMemberValueEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_RequestSectionMemberValueDelegate != null && sinkHelper.m_RequestSectionMemberValueDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event RequestSegmentValue
        /// <summary>
        /// If Advise throws here, the connection point found by Init stays cached with an empty
        /// list, and the next add reuses it without a new lookup.
        /// </summary>
        public void add_RequestSegmentValue(__CDefSegHandler_RequestSegmentValueEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_RequestSegmentValueDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Delegate equality compares invocation lists, so a combined delegate matches only a
        /// helper that was given an equal combined delegate, not helpers holding its parts.
        /// </summary>
        public void remove_RequestSegmentValue(__CDefSegHandler_RequestSegmentValueEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_RequestSegmentValueDelegate != null && sinkHelper.m_RequestSegmentValueDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event RequestDetailCount
        /// <summary>
        /// Subscribes a RequestDetailCount handler through its own sink and cookie; its ref integer
        /// is the value the handler can set.
        /// </summary>
        public void add_RequestDetailCount(__CDefSegHandler_RequestDetailCountEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_RequestDetailCountDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The count is taken once; after RemoveAt the list holds one entry fewer, which the loop
        /// never reads because it breaks at once.
        /// </summary>
        public void remove_RequestDetailCount(__CDefSegHandler_RequestDetailCountEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_RequestDetailCountDelegate != null && sinkHelper.m_RequestDetailCountDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event SegmentValidationFailed
        /// <summary>
        /// Subscribes a SegmentValidationFailed handler; running Init under the lock means two
        /// first subscriptions cannot both perform the lookup.
        /// </summary>
        public void add_SegmentValidationFailed(__CDefSegHandler_SegmentValidationFailedEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SegmentValidationFailedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one SegmentValidationFailed subscription, leaving the helpers of the other six
        /// events where they are.
        /// </summary>
        public void remove_SegmentValidationFailed(__CDefSegHandler_SegmentValidationFailedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SegmentValidationFailedDelegate != null && sinkHelper.m_SegmentValidationFailedDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event SetUnboundDefaultSegment
        /// <summary>
        /// Subscribes a SetUnboundDefaultSegment handler with its own sink, following the same
        /// order: Init if needed, Advise, cookie, delegate, list.
        /// </summary>
        public void add_SetUnboundDefaultSegment(__CDefSegHandler_SetUnboundDefaultSegmentEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SetUnboundDefaultSegmentDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Only a helper created by add_SetUnboundDefaultSegment has this delegate set, so helpers
        /// of other events are skipped.
        /// </summary>
        public void remove_SetUnboundDefaultSegment(__CDefSegHandler_SetUnboundDefaultSegmentEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SetUnboundDefaultSegmentDelegate != null && sinkHelper.m_SetUnboundDefaultSegmentDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CDefSegHandler_Event RequestValidationProgressStatus
        /// <summary>
        /// Subscribes a RequestValidationProgressStatus handler; the handler can return text
        /// through the ref string parameter.
        /// </summary>
        public void add_RequestValidationProgressStatus(__CDefSegHandler_RequestValidationProgressStatusEventHandler handler)
        {
            __CDefSegHandler_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CDefSegHandler_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_RequestValidationProgressStatusDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one RequestValidationProgressStatus subscription and releases the connection
        /// point only if it was the provider's last helper.
        /// </summary>
        public void remove_RequestValidationProgressStatus(__CDefSegHandler_RequestValidationProgressStatusEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CDefSegHandler_SinkHelper sinkHelper = (__CDefSegHandler_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_RequestValidationProgressStatusDelegate != null && sinkHelper.m_RequestValidationProgressStatusDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        /// <summary>
        /// As in the other providers, a null container passes the cast and fails only at the first
        /// add, when Init calls through it.
        /// </summary>
        public __CDefSegHandler_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        /// <summary>
        /// Hands both fields by reference to the shared release routine, then suppresses
        /// finalization.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Explicit interface events forward to the public add and remove methods; their order here
        /// has no effect on behavior.
        /// </summary>
        event __CDefSegHandler_RequestAccountIdsEventHandler __CDefSegHandler_Event.RequestAccountIds { add { add_RequestAccountIds(value); } remove { remove_RequestAccountIds(value); } }
        event __CDefSegHandler_RequestValidationProgressStatusEventHandler __CDefSegHandler_Event.RequestValidationProgressStatus { add { add_RequestValidationProgressStatus(value); } remove { remove_RequestValidationProgressStatus(value); } }
        event __CDefSegHandler_RequestSegmentValueEventHandler __CDefSegHandler_Event.RequestSegmentValue { add { add_RequestSegmentValue(value); } remove { remove_RequestSegmentValue(value); } }
        event __CDefSegHandler_RequestDetailCountEventHandler __CDefSegHandler_Event.RequestDetailCount { add { add_RequestDetailCount(value); } remove { remove_RequestDetailCount(value); } }
        event __CDefSegHandler_RequestSectionMemberValueEventHandler __CDefSegHandler_Event.RequestSectionMemberValue { add { add_RequestSectionMemberValue(value); } remove { remove_RequestSectionMemberValue(value); } }
        event __CDefSegHandler_SetUnboundDefaultSegmentEventHandler __CDefSegHandler_Event.SetUnboundDefaultSegment { add { add_SetUnboundDefaultSegment(value); } remove { remove_SetUnboundDefaultSegment(value); } }
        event __CDefSegHandler_SegmentValidationFailedEventHandler __CDefSegHandler_Event.SegmentValidationFailed { add { add_SegmentValidationFailed(value); } remove { remove_SegmentValidationFailed(value); } }
    }
}

namespace LormeVio
{
    using System;
    using LormeVio;
    using System.Collections;
    using System.Threading;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM-visible sink for the Change event; it forwards the string to the stored delegate when
    /// one is set, and it is hidden from the type library like the other sinks.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CVirtualText_SinkHelper : __CVirtualText
    {
        /// <summary>
        /// Set by add_Change after Advise and compared by remove_Change.
        /// </summary>
        public __CVirtualText_ChangeEventHandler m_ChangeDelegate;
        /// <summary>
        /// Cookie from Advise, passed to Unadvise when this helper is removed.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Called by the COM source; the string is passed by value, so nothing flows back.
        /// </summary>
        public void Change(string param0)
        {
            if (this.m_ChangeDelegate != null)
            {
                this.m_ChangeDelegate(param0);
                return;
            }
        }

        /// <summary>
        /// Only code in this assembly can create the helper; the fields start at their defaults.
        /// </summary>
        internal __CVirtualText_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ChangeDelegate = null;
        }

    }

    internal sealed partial class __CVirtualText_EventProvider : __CVirtualText_Event, IDisposable
    {
        /// <summary>
        /// Kept so Init can look up the connection point again after the last handler was removed.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Helpers for Change handlers only, since this interface has a single event.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add_Change and again after the last remove_Change.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the Change connection point and starts an empty list; called only under the
        /// lock from add_Change.
        /// </summary>
        void Init()
        {        
            IConnectionPoint connectionPoint = null;
            // The bytes are written in decimal here, but the Guid is built from them in the same
            // way.
            Guid iid = new Guid(new byte[]
			{
				8,
				35,
				101,
				161,
				77,
				51,
				220,
				66,
				147,
				205,
				242,
				100,
				36,
				166,
				123,
				195
			});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Subscribes a Change handler: Init on first use, then a new helper is advised and its
        /// cookie and delegate are recorded before the helper is listed.
        /// </summary>
        public void add_Change(__CVirtualText_ChangeEventHandler handler)
        {
            __CVirtualText_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CVirtualText_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Because this interface has only one event, a sinkCount of 1 means the sole Change
        /// handler was just removed, and the connection point is released.
        /// </summary>
        public void remove_Change(__CVirtualText_ChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CVirtualText_SinkHelper sinkHelper = (__CVirtualText_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ChangeDelegate != null && sinkHelper.m_ChangeDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        /// The cast fails with InvalidCastException for objects that are not connection point
        /// containers; nothing else happens until the first subscription.
        /// </summary>
        public __CVirtualText_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        /// <summary>
        /// Shared release routine gets both fields by reference; finalization is then suppressed.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Routes interface-level += and -= on Change to add_Change and remove_Change.
        /// </summary>
        event __CVirtualText_ChangeEventHandler __CVirtualText_Event.Change { add { add_Change(value); } remove { remove_Change(value); } }
    }

    /// <summary>
    /// Sink for the two splitter events; each helper carries either the Split or the ResizePanels
    /// delegate, never both, because each add sets one field on a new helper.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __CSplitter_SinkHelper : __CSplitter
    {
        public __CSplitter_SplitEventHandler m_SplitDelegate;
        public __CSplitter_ResizePanelsEventHandler m_ResizePanelsDelegate;
        public int m_dwCookie;
        /// <summary>
        /// Three ref arguments let the handler change both floats and the flag, and the changed
        /// values go back to the source.
        /// </summary>
        public void Split(ref float param0, ref float param1, ref bool param2)
        {
            if (this.m_SplitDelegate != null)
            {
                this.m_SplitDelegate(ref param0, ref param1, ref param2);
                return;
            }
        }

        /// <summary>
        /// Takes no arguments; it only signals the handler.
        /// </summary>
        public void ResizePanels()
        {
            if (m_ResizePanelsDelegate != null)
            {
                this.m_ResizePanelsDelegate();
                return;
            }
        }

        /// <summary>
        /// Internal constructor with both delegates null and the cookie at zero until the provider
        /// fills them.
        /// </summary>
        internal __CSplitter_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_SplitDelegate = null;
            this.m_ResizePanelsDelegate = null;
        }

    }

    internal sealed partial class __CSplitter_EventProvider : __CSplitter_Event, IDisposable
    {
        /// <summary>
        /// Source object cast in the constructor and used by Init for every lookup.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by Split and ResizePanels helpers, so either kind keeps the connection point
        /// open.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Released only when the last helper of either event is removed.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the splitter event connection point and starts an empty helper list under the
        /// caller's lock.
        /// </summary>
        void Init()
        {
            IConnectionPoint connectionPoint = null;
            Guid iid = new Guid(new byte[]
			{
				138,
				58,
				242,
				6,
				229,
				37,
				104,
				68,
				152,
				132,
				27,
				190,
				80,
				198,
				122,
				174
			});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        #region __CSplitter_Event Split
        /// <summary>
        /// Subscribes a Split handler; Split and ResizePanels subscriptions share one connection
        /// point and one list.
        /// </summary>
        public void add_Split(__CSplitter_SplitEventHandler handler)
        {
            __CSplitter_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CSplitter_SinkHelper();
                cookie = 0;
                // Each Split subscription gets its own cookie, which remove_Split later hands back
                // to Unadvise.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SplitDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one Split subscription; ResizePanels helpers are skipped because their
        /// m_SplitDelegate is null.
        /// </summary>
        public void remove_Split(__CSplitter_SplitEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CSplitter_SinkHelper sinkHelper = (__CSplitter_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SplitDelegate != null && sinkHelper.m_SplitDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // With a ResizePanels handler still listed, sinkCount is above 1
                                // and the connection point stays open.
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        #region __CSplitter_Event ResizePanels
        /// <summary>
        /// Subscribes a ResizePanels handler through its own sink; the first add of either splitter
        /// event performs the lookup.
        /// </summary>
        public void add_ResizePanels(__CSplitter_ResizePanelsEventHandler handler)
        {
            __CSplitter_SinkHelper sinkHelper;
            int cookie;
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                sinkHelper = new __CSplitter_SinkHelper();
                cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ResizePanelsDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes one ResizePanels subscription. Example: with helpers [Split S, ResizePanels R],
        /// removing R matches at index 1, the count was 2, so the connection point stays for S.
        /// </summary>
        public void remove_ResizePanels(__CSplitter_ResizePanelsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (index < sinkCount)
                    {
                        while (true)
                        {
                            __CSplitter_SinkHelper sinkHelper = (__CSplitter_SinkHelper)this.m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ResizePanelsDelegate != null && sinkHelper.m_ResizePanelsDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (sinkCount > 1)
                                {
                                    break;
                                }
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                            else
                            {
                                index++;
                                if (index >= sinkCount)
                                {
                                    break;
                                }
                            }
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
        /// <summary>
        /// Stores the container only; the connection point lookup is deferred to the first add.
        /// </summary>
        public __CSplitter_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        /// <summary>
        /// Gives both fields to the shared release routine by reference, then suppresses
        /// finalization.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Explicit interface events forward to the matching public add and remove methods.
        /// </summary>
        event __CSplitter_SplitEventHandler __CSplitter_Event.Split { add { add_Split(value); } remove { remove_Split(value); } }
        event __CSplitter_ResizePanelsEventHandler __CSplitter_Event.ResizePanels { add { add_ResizePanels(value); } remove { remove_ResizePanels(value); } }
    }
}
