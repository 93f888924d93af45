/*
 * Connects .NET handlers for the eleven events of a COM control's outgoing interface to the
 * control's connection point. The constructor keeps the control as an IConnectionPointContainer.
 * The first add_ call runs Init to find the connection point and create the helper list, and each
 * add_ advises a new __CControlEvents_SinkHelper carrying one handler and its Advise cookie. Each
 * remove_ finds the first helper holding an equal delegate for its event and unadvises its cookie.
 * If the list held only that helper, it also releases the connection point and nulls both fields,
 * so a later add_ starts again from Init. Every add_ and remove_ runs under a lock on the provider
 * instance.
 */
namespace VelviDex
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class __CControlEvents_EventProvider : __CControlEvents_Event, IDisposable
    {
        /// <summary>
        /// Null until the first add_ and again after the last remove_; the add_ methods use it as
        /// the signal for calling Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// One sink helper per added handler, across all eleven events, in advise order; every
        /// remove_ scans it from index 0.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Held for the provider's lifetime so Init can find the connection point again after a
        /// release.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Connects lazily on first use, then advises a new sink for this one handler; two calls
        /// with the same handler create two helpers with different cookies.
        /// </summary>
        public void add_EndFadeFx(__CControlEvents_EndFadeFxEventHandler handler)
        {
            // The lock covers Init, Advise and Add together, so another thread never sees the
            // connection point set while the list is still null.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_EndFadeFxDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Each handler costs one Advise call on the control, whichever event it is for, because no
        /// existing helper is reused.
        /// </summary>
        public void add_ExecuteAction(__CControlEvents_ExecuteActionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                // If Advise throws, the finally block releases the lock and the helper never
                // reaches the list, so no unusable cookie is recorded.
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_ExecuteActionDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Only the KeyDown field of the new helper is assigned here; remove_KeyDown later matches
        /// on that same field.
        /// </summary>
        public void add_KeyDown(__CControlEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                // Assigned after the cookie and before Add, so the helper is fully set up by the
                // time it joins the list that remove_ searches.
                sinkHelper.m_KeyDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// A null handler is still advised and stored, but no remove_ call can match it later,
        /// because remove_ skips helpers whose delegate for the event is null.
        /// </summary>
        public void add_LaunchAddFieldWizard(__CControlEvents_LaunchAddFieldWizardEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_LaunchAddFieldWizardDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Appends to the end of the list, so when the same handler is added twice, the older
        /// registration is the one remove_LockNotifications takes out first.
        /// </summary>
        public void add_LockNotifications(__CControlEvents_LockNotificationsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_LockNotificationsDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void add_RequestDataSource(__CControlEvents_RequestDataSourceEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // After a remove_ has released the connection point, this test sends the call
                // through Init again, which looks the connection point up afresh and starts an
                // empty list.
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_RequestDataSourceDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Handlers for different events share one connection point and one list; a
        /// RequestFoundationHelper helper sits beside KeyDown or Validate helpers in the same list.
        /// </summary>
        public void add_RequestFoundationHelper(__CControlEvents_RequestFoundationHelperEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                // dw receives the cookie the connection point assigns to this sink; it is the only
                // key later used to disconnect it.
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_RequestFoundationHelperDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Locks on the provider instance itself, the same object the remove_ methods lock on, so
        /// adds and removes for any event run one at a time.
        /// </summary>
        public void add_ShowAssociatedForm(__CControlEvents_ShowAssociatedFormEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_ShowAssociatedFormDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Example: with one KeyDown helper already listed, this call skips Init, advises a second
        /// helper and leaves a list of two, so removing either one keeps the connection point
        /// alive.
        /// </summary>
        public void add_Validate(__CControlEvents_ValidateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_ValidateDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The ValidateValue field is the only thing that differs from the other add_ methods;
        /// remove_ValidateValue tests the same field.
        /// </summary>
        public void add_ValidateValue(__CControlEvents_ValidateValueEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_ValidateValueDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Once this returns, the helper, cookie and handler stay in the list until a matching
        /// remove_ValueChange finds them.
        /// </summary>
        public void add_ValueChange(__CControlEvents_ValueChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                __CControlEvents_SinkHelper sinkHelper = new __CControlEvents_SinkHelper();
                int dw = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out dw);
                sinkHelper.m_dwCookie = dw;
                sinkHelper.m_ValueChangeDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the container only; RefObject must implement IConnectionPointContainer or the
        /// cast throws InvalidCastException, and nothing is advised until an add_ call.
        /// </summary>
        public __CControlEvents_EventProvider(object RefObject)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) RefObject;
        }

        /// <summary>
        /// Passes the connection point and helper list by reference to the shared
        /// RalleRix.EventProviderSinks.Release routine, the same one the recordset provider calls,
        /// so it can reset this instance's fields.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            // Tells the runtime not to run a finalizer for this instance once disposal has run.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Runs only from add_ methods, under the lock, while m_ConnectionPoint is null; the list
        /// it replaces is then already null, since remove_ nulls both fields together.
        /// </summary>
        private void Init()
        {
            IConnectionPoint sink = null;
            // Interface ID of the outgoing event interface; FindConnectionPoint uses it to pick
            // which of the container's connection points to return.
            Guid riid = new Guid(new byte[] { 0x23, 0xf6, 0x2a, 0xec, 0x3e, 0x75, 0x94, 0x4e, 0xae, 0x24, 0xf9, 0x7a, 0xd4, 0x24, 0x66, 220 });
            // If the container has no connection point for this ID, FindConnectionPoint throws a
            // COMException before either field is assigned.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out sink);
            this.m_ConnectionPoint = sink;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Undoes one add_EndFadeFx: the first helper whose EndFadeFx delegate equals handler is
        /// unlisted and unadvised, and other helpers are untouched.
        /// </summary>
        public void remove_EndFadeFx(__CControlEvents_EndFadeFxEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is registered (never added, or the last handler was
                // removed), so the call returns without touching the control.
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_EndFadeFxDelegate != null) && helper.m_EndFadeFxDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Example: list [ExecuteAction h, KeyDown k, ExecuteAction h]; count is 3, index 0 matches
        /// and is removed and unadvised, the later duplicate stays, and since count was 3 the
        /// connection point is kept.
        /// </summary>
        public void remove_ExecuteAction(__CControlEvents_ExecuteActionEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_ExecuteActionDelegate != null) && helper.m_ExecuteActionDelegate.Equals(handler))
                            {
                                // The list shrinks here, but the break that follows stops the loop
                                // before the stale count could index past the end.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// For single-method delegates, Equals compares target and method, so a new delegate built
        /// from the same object and method removes a registration made with an earlier one.
        /// </summary>
        public void remove_KeyDown(__CControlEvents_KeyDownEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Helpers added for other events have a null KeyDown field, so the
                            // null test skips them without calling Equals.
                            if ((helper.m_KeyDownDelegate != null) && helper.m_KeyDownDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// If no helper matches, index reaches count, the loop ends, and the list and connection
        /// point are left as they were.
        /// </summary>
        public void remove_LaunchAddFieldWizard(__CControlEvents_LaunchAddFieldWizardEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_LaunchAddFieldWizardDelegate != null) && helper.m_LaunchAddFieldWizardDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // count holds the size before RemoveAt; count <= 1 is true only
                                // when the list had one entry, which is now gone.
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Each call removes at most one helper, so a handler added n times needs n calls to
        /// disconnect it completely.
        /// </summary>
        public void remove_LockNotifications(__CControlEvents_LockNotificationsEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_LockNotificationsDelegate != null) && helper.m_LockNotificationsDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie saved by add_LockNotifications; the
                                // helper is already out of the list, and if Unadvise throws, the
                                // finally block still releases the lock.
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Example: with only [RequestDataSource h] listed, count is 1; the match at index 0 is
        /// removed and unadvised, then the connection point is released and both fields set to
        /// null, so the next add_ of any event calls Init.
        /// </summary>
        public void remove_RequestDataSource(__CControlEvents_RequestDataSourceEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_RequestDataSourceDelegate != null) && helper.m_RequestDataSourceDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // ReleaseComObject drops the runtime callable wrapper's
                                    // reference to the connection point; the field is nulled right
                                    // after so no later call uses the released wrapper.
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Release happens only on the last removal, so the shared connection point stays while
        /// handlers of any other event remain.
        /// </summary>
        public void remove_RequestFoundationHelper(__CControlEvents_RequestFoundationHelperEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_RequestFoundationHelperDelegate != null) && helper.m_RequestFoundationHelperDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Holds the same instance lock as the add_ methods, so a concurrent add_ cannot observe
        /// the list between RemoveAt and the null assignments.
        /// </summary>
        public void remove_ShowAssociatedForm(__CControlEvents_ShowAssociatedFormEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_ShowAssociatedFormDelegate != null) && helper.m_ShowAssociatedFormDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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

        public void remove_Validate(__CControlEvents_ValidateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            // Matching uses the Validate field only; a ValidateValue helper
                            // holding the same handler is not affected, since it stores the
                            // handler in a different field.
                            if ((helper.m_ValidateDelegate != null) && helper.m_ValidateDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Passing null never finds a match, because helpers with a null ValidateValue field are
        /// skipped and a set field never equals null.
        /// </summary>
        public void remove_ValidateValue(__CControlEvents_ValidateValueEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_ValidateValueDelegate != null) && helper.m_ValidateValueDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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

        public void remove_ValueChange(__CControlEvents_ValueChangeEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    int index = 0;
                    if (0 < count)
                    {
                        while (true)
                        {
                            __CControlEvents_SinkHelper helper = (__CControlEvents_SinkHelper) this.m_aEventSinkHelpers[index];
                            if ((helper.m_ValueChangeDelegate != null) && helper.m_ValueChangeDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    // With both fields null, remove_ calls return at once and the
                                    // next add_ treats the provider as unconnected.
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            index++;
                            if (index >= count)
                            {
                                break;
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
        /// Explicit implementations of the eleven __CControlEvents_Event events forward += and -=
        /// to the matching add_ and remove_ methods; they are reachable only through the interface
        /// type.
        /// </summary>
        event __CControlEvents_EndFadeFxEventHandler __CControlEvents_Event.EndFadeFx { add { add_EndFadeFx(value); } remove { remove_EndFadeFx(value); } }
        event __CControlEvents_ValueChangeEventHandler __CControlEvents_Event.ValueChange { add { add_ValueChange(value); } remove { remove_ValueChange(value); } }
        event __CControlEvents_ValidateEventHandler __CControlEvents_Event.Validate { add { add_Validate(value); } remove { remove_Validate(value); } }
        event __CControlEvents_RequestDataSourceEventHandler __CControlEvents_Event.RequestDataSource { add { add_RequestDataSource(value); } remove { remove_RequestDataSource(value); } }
        event __CControlEvents_KeyDownEventHandler __CControlEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event __CControlEvents_LockNotificationsEventHandler __CControlEvents_Event.LockNotifications { add { add_LockNotifications(value); } remove { remove_LockNotifications(value); } }
        event __CControlEvents_ShowAssociatedFormEventHandler __CControlEvents_Event.ShowAssociatedForm { add { add_ShowAssociatedForm(value); } remove { remove_ShowAssociatedForm(value); } }
        event __CControlEvents_ValidateValueEventHandler __CControlEvents_Event.ValidateValue { add { add_ValidateValue(value); } remove { remove_ValidateValue(value); } }
        event __CControlEvents_RequestFoundationHelperEventHandler __CControlEvents_Event.RequestFoundationHelper { add { add_RequestFoundationHelper(value); } remove { remove_RequestFoundationHelper(value); } }
        event __CControlEvents_ExecuteActionEventHandler __CControlEvents_Event.ExecuteAction { add { add_ExecuteAction(value); } remove { remove_ExecuteAction(value); } }
        event __CControlEvents_LaunchAddFieldWizardEventHandler __CControlEvents_Event.LaunchAddFieldWizard { add { add_LaunchAddFieldWizard(value); } remove { remove_LaunchAddFieldWizard(value); } }
    }
}
