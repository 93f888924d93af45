/*
 * Bridges COM connection-point events to .NET delegates for three COM source objects. Each event
 * provider wraps an object that implements IConnectionPointContainer. On the first handler added,
 * it finds one connection point. For every handler it creates a separate sink helper, advises that
 * sink with the connection point and keeps it in a list together with its cookie. The COM source
 * then calls methods on each advised sink, and each sink forwards only to the one delegate it
 * holds. Removing the last handler, or disposing, releases the connection point, so the next add
 * has to find it again.
 */
namespace SysaFen 
{
    /// <summary>
    /// Sink object handed to the COM connection point, whose methods the source calls for each
    /// event. ClassInterface None means no class interface is generated, so COM sees only the
    /// implemented event interface; FHidden hides the type in type library browsers.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __CConnection_SinkHelper : SysaFen.__CConnection 
    {
        /// <summary>
        /// Set by the provider's add_ExecuteError only. A sink created for the other event keeps
        /// this null, so ExecuteError calls on that sink do nothing.
        /// </summary>
        public SysaFen.__CConnection_ExecuteErrorEventHandler m_ExecuteErrorDelegate;
        /// <summary>
        /// Set only when this sink was created by add_RequestCurrentUserName; otherwise it stays
        /// null.
        /// </summary>
        public SysaFen.__CConnection_RequestCurrentUserNameEventHandler m_RequestCurrentUserNameDelegate;
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink. The provider passes it back to
        /// Unadvise to detach exactly this sink, so it must not be changed after Advise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The COM source calls this on every advised sink, including ones created for the other
        /// event. The null check makes those sinks ignore the call instead of throwing.
        /// </summary>
        public void ExecuteError(int param0, string param1, string param2, string param3) {
            if (this.m_ExecuteErrorDelegate != null) {
                this.m_ExecuteErrorDelegate(param0, param1, param2, param3);
                return;
            }
        }
        /// <summary>
        /// The string is passed by reference, so a handler can assign a new value and it flows back
        /// to the COM caller. With no handler, the caller's value comes back unchanged.
        /// </summary>
        public void RequestCurrentUserName(ref string param0) {
            if (this.m_RequestCurrentUserNameDelegate != null) {
                // ref is kept through the delegate call so the handler's assignment reaches param0
                // and then the caller.
                this.m_RequestCurrentUserNameDelegate(ref param0);
                return;
            }
        }
        /// <summary>
        /// Only the provider in this assembly creates sinks; it sets the cookie and one delegate
        /// right after Advise.
        /// </summary>
        internal __CConnection_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ExecuteErrorDelegate = null;
            this.m_RequestCurrentUserNameDelegate = null;
        }
    }
    /// <summary>
    /// Implements the event interface by keeping one sink per added handler. m_ConnectionPoint and
    /// m_aEventSinkHelpers are either both set (after Init) or both null (before the first add,
    /// after the last remove, after Dispose).
    /// </summary>
    internal sealed class __CConnection_EventProvider : SysaFen.__CConnection_Event, System.IDisposable {
        /// <summary>
        /// Set once by the constructor and kept for the provider's whole life, so Init can look the
        /// connection point up again after it has been released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds every advised sink in the order it was added; each entry owns one cookie that must
        /// be unadvised before the connection point is released.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the event interface identified by the GUID below and
        /// starts an empty sink list. Callers only run this while m_ConnectionPoint is null, so an
        /// existing list is never discarded while sinks are still advised.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    132,
                    164,
                    39,
                    131,
                    66,
                    198,
                    127,
                    65,
                    146,
                    83,
                    212,
                    196,
                    173,
                    160,
                    196,
                    1});
            // FindConnectionPoint reports failure through an exception, so on failure neither
            // field is assigned and the next add tries again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Adding a handler creates a new sink each time, even for a delegate already added. Adding
        /// the same handler twice therefore advises two sinks, and it is raised twice per event.
        /// </summary>
        public void add_ExecuteError(SysaFen.__CConnection_ExecuteErrorEventHandler value) {
            // Locks on the provider itself, so adds, removes and Dispose run one at a time and the
            // list and connection point never change halfway through another call.
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means no sink is currently advised, either before the
                // first add or after the last remove or Dispose.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                SysaFen.__CConnection_SinkHelper oSink = new SysaFen.__CConnection_SinkHelper();
                int dwCookie = 0;
                // Advise goes first. If it throws, the sink is never stored and no delegate or
                // cookie is recorded.
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_ExecuteErrorDelegate = value;
                // The sink is added to the list only after it holds its cookie, so remove and
                // Dispose can always unadvise it.
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Finds the first sink whose delegate equals the given one and detaches only that sink.
        /// Delegate equality compares target and method, so a handler added twice needs two
        /// removes. If nothing matches, nothing changes.
        /// </summary>
        public void remove_ExecuteError(SysaFen.__CConnection_ExecuteErrorEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                // Null after the last remove or after Dispose; a remove at that point does
                // nothing.
                if ((this.m_aEventSinkHelpers != null)) {
                    // iMax is the count before removal. Example: with sinks [A, B], removing A
                    // finds it at index 0. iMax is 2, so the connection point stays open for B. A
                    // later remove of B sees iMax 1 and releases it.
                    int iMax = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iMax); i = (i + 1)) {
                        SysaFen.__CConnection_SinkHelper oSinkHelper = ((SysaFen.__CConnection_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Only sinks created by add_ExecuteError carry this delegate; sinks for
                        // the other event have null here and are skipped.
                        if (((oSinkHelper.m_ExecuteErrorDelegate != null) 
                                    && oSinkHelper.m_ExecuteErrorDelegate.Equals(value))) {
                            // The sink leaves the list before Unadvise. If Unadvise throws, the
                            // lock is still released by finally, but the sink is no longer
                            // tracked.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                            // Count was 1 before RemoveAt, so the list is now empty. The
                            // connection point is released and both fields are cleared, which
                            // makes the next add call Init.
                            if ((iMax == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Required after RemoveAt. The indices have shifted and iMax is stale,
                            // so continuing the loop could read past the end of the list.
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
        /// Same flow as add_ExecuteError, but the new sink carries only the RequestCurrentUserName
        /// delegate.
        /// </summary>
        public void add_RequestCurrentUserName(SysaFen.__CConnection_RequestCurrentUserNameEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                // One sink per handler keeps each cookie tied to exactly one delegate, which is
                // what lets remove detach a single handler.
                SysaFen.__CConnection_SinkHelper oSink = new SysaFen.__CConnection_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_RequestCurrentUserNameDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Mirrors remove_ExecuteError for the RequestCurrentUserName delegate. Both events share
        /// one sink list, so iMax counts sinks of both kinds.
        /// </summary>
        public void remove_RequestCurrentUserName(SysaFen.__CConnection_RequestCurrentUserNameEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iMax = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iMax); i = (i + 1)) {
                        SysaFen.__CConnection_SinkHelper oSinkHelper = ((SysaFen.__CConnection_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((oSinkHelper.m_RequestCurrentUserNameDelegate != null) 
                                    && oSinkHelper.m_RequestCurrentUserNameDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                            // With iMax 1, the removed sink was the only one of either event, so
                            // nothing else depends on the connection point.
                            if ((iMax == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match so the loop never indexes the list past
                            // its shrunken end.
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
        /// The cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer. No connection point is looked up until the first handler is
        /// added.
        /// </summary>
        public __CConnection_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Unadvises every remaining sink, then releases the connection point and clears both
        /// fields. Calling it again finds m_ConnectionPoint null and does nothing.
        /// </summary>
        public void Dispose() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint != null)) {
                    if ((this.m_aEventSinkHelpers != null)) {
                        // Count is read on each pass; the list is not modified inside this loop.
                        for (int i = 0; (i < this.m_aEventSinkHelpers.Count); i = (i + 1)) {
                            SysaFen.__CConnection_SinkHelper oSinkHelper = ((SysaFen.__CConnection_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                        }
                    }
                    // Runs only while a connection point is held, so an unused provider never
                    // calls ReleaseComObject.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            // Called after the lock is released; it has no effect on the provider's own state.
            System.GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Explicit interface events route += and -= on the event interface to the add and remove
        /// methods above.
        /// </summary>
        event __CConnection_ExecuteErrorEventHandler __CConnection_Event.ExecuteError { add { add_ExecuteError(value); } remove { remove_ExecuteError(value); } }
        event __CConnection_RequestCurrentUserNameEventHandler __CConnection_Event.RequestCurrentUserName { add { add_RequestCurrentUserName(value); } remove { remove_RequestCurrentUserName(value); } }
    }
}
namespace BelraRen 
{
    /// <summary>
    /// Same connection-point scheme as the SysaFen provider, applied to the two form events, which
    /// share one sink list and one connection point.
    /// </summary>
    internal sealed class __CForm_EventProvider : BelraRen.__CForm_Event, System.IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Finds the form's connection point by the GUID below and starts an empty list. It runs
        /// only while no connection point is held.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    35,
                    180,
                    15,
                    24,
                    19,
                    62,
                    123,
                    71,
                    166,
                    138,
                    181,
                    57,
                    108,
                    212,
                    206,
                    10});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Each added handler gets its own advised sink carrying only the FormAdvFeatureExecute
        /// delegate. A duplicate handler is advised again.
        /// </summary>
        public void add_FormAdvFeatureExecute(BelraRen.__CForm_FormAdvFeatureExecuteEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                // Null both on first use and after the last handler was removed or the provider
                // was disposed.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                BelraRen.__CForm_SinkHelper oSink = new BelraRen.__CForm_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_FormAdvFeatureExecuteDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Removes the first sink holding an equal delegate. The connection point is released only
        /// if it was the last sink of either form event.
        /// </summary>
        public void remove_FormAdvFeatureExecute(BelraRen.__CForm_FormAdvFeatureExecuteEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iMax = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iMax); i = (i + 1)) {
                        BelraRen.__CForm_SinkHelper oSinkHelper = ((BelraRen.__CForm_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((oSinkHelper.m_FormAdvFeatureExecuteDelegate != null) 
                                    && oSinkHelper.m_FormAdvFeatureExecuteDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                            // iMax is the pre-removal count, so 1 means the list is now empty.
                            if ((iMax == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Prevents reading the shifted list with the stale iMax.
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
        /// Same flow as add_FormAdvFeatureExecute, with the sink holding only the
        /// FormAdvFeaturesCreated delegate.
        /// </summary>
        public void add_FormAdvFeaturesCreated(BelraRen.__CForm_FormAdvFeaturesCreatedEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                BelraRen.__CForm_SinkHelper oSink = new BelraRen.__CForm_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_FormAdvFeaturesCreatedDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Sinks created for FormAdvFeatureExecute have a null delegate here and are skipped.
        /// </summary>
        public void remove_FormAdvFeaturesCreated(BelraRen.__CForm_FormAdvFeaturesCreatedEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iMax = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iMax); i = (i + 1)) {
                        BelraRen.__CForm_SinkHelper oSinkHelper = ((BelraRen.__CForm_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((oSinkHelper.m_FormAdvFeaturesCreatedDelegate != null) 
                                    && oSinkHelper.m_FormAdvFeaturesCreatedDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                            // Releases the connection point and clears both fields when the last
                            // sink goes, so a later add calls Init again.
                            if ((iMax == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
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
        /// Only stores the container; the connection point is looked up by the first add.
        /// </summary>
        public __CForm_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Detaches all sinks and releases the connection point once. A second call, or one with no
        /// handlers ever added, does nothing.
        /// </summary>
        public void Dispose() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint != null)) {
                    if ((this.m_aEventSinkHelpers != null)) {
                        for (int i = 0; (i < this.m_aEventSinkHelpers.Count); i = (i + 1)) {
                            BelraRen.__CForm_SinkHelper oSinkHelper = ((BelraRen.__CForm_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                        }
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            System.GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Maps the event interface's add and remove for both form events onto the methods above.
        /// </summary>
        event __CForm_FormAdvFeatureExecuteEventHandler __CForm_Event.FormAdvFeatureExecute { add { add_FormAdvFeatureExecute(value); } remove { remove_FormAdvFeatureExecute(value); } }
        event __CForm_FormAdvFeaturesCreatedEventHandler __CForm_Event.FormAdvFeaturesCreated { add { add_FormAdvFeaturesCreated(value); } remove { remove_FormAdvFeaturesCreated(value); } }
    }
    /// <summary>
    /// Sink object the form's connection point calls. Each instance forwards only the delegate it
    /// was given.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __CForm_SinkHelper : BelraRen.__CForm 
    {
        /// <summary>
        /// Set only by add_FormAdvFeatureExecute; null on sinks created for the other form event.
        /// </summary>
        public BelraRen.__CForm_FormAdvFeatureExecuteEventHandler m_FormAdvFeatureExecuteDelegate;
        public BelraRen.__CForm_FormAdvFeaturesCreatedEventHandler m_FormAdvFeaturesCreatedDelegate;
        /// <summary>
        /// Advise cookie used by remove and Dispose to detach this sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Called by the COM source on every advised sink. Sinks without this delegate ignore the
        /// call.
        /// </summary>
        public void FormAdvFeatureExecute(BelraRen._IDesignerObject param0, LormeVio.CFormAdvFeature param1) {
            if (this.m_FormAdvFeatureExecuteDelegate != null) {
                this.m_FormAdvFeatureExecuteDelegate(param0, param1);
                return;
            }
        }
        /// <summary>
        /// Called on every advised sink. Only sinks created by add_FormAdvFeaturesCreated forward
        /// it.
        /// </summary>
        public void FormAdvFeaturesCreated(BelraRen._IDesignerObject param0, LormeVio.CFormAdvFeatures param1) {
            if (this.m_FormAdvFeaturesCreatedDelegate != null) {
                this.m_FormAdvFeaturesCreatedDelegate(param0, param1);
                return;
            }
        }
        internal __CForm_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_FormAdvFeatureExecuteDelegate = null;
            this.m_FormAdvFeaturesCreatedDelegate = null;
        }
    }
    /// <summary>
    /// Provider for a single event. The shared list holds only DisplayEventEditor sinks, so iMax 1
    /// in remove always means the last handler.
    /// </summary>
    internal sealed class __CDynaCoolBarEditor_EventProvider : BelraRen.__CDynaCoolBarEditor_Event, System.IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the GUID below and starts an empty sink list. It runs
        /// only while no connection point is held.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid iid = new System.Guid(new byte[] {
                    3,
                    181,
                    165,
                    197,
                    26,
                    207,
                    255,
                    66,
                    164,
                    68,
                    113,
                    105,
                    193,
                    210,
                    44,
                    12});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        /// <summary>
        /// Advises a new sink per handler and records its cookie before storing it.
        /// </summary>
        public void add_DisplayEventEditor(BelraRen.__CDynaCoolBarEditor_DisplayEventEditorEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                BelraRen.__CDynaCoolBarEditor_SinkHelper oSink = new BelraRen.__CDynaCoolBarEditor_SinkHelper();
                int dwCookie = 0;
                this.m_ConnectionPoint.Advise(oSink, out dwCookie);
                oSink.m_dwCookie = dwCookie;
                oSink.m_DisplayEventEditorDelegate = value;
                this.m_aEventSinkHelpers.Add(oSink);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Detaches the first sink whose delegate equals value. Removing the last one releases the
        /// connection point.
        /// </summary>
        public void remove_DisplayEventEditor(BelraRen.__CDynaCoolBarEditor_DisplayEventEditorEventHandler value) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_aEventSinkHelpers != null)) {
                    int iMax = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < iMax); i = (i + 1)) {
                        BelraRen.__CDynaCoolBarEditor_SinkHelper oSinkHelper = ((BelraRen.__CDynaCoolBarEditor_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((oSinkHelper.m_DisplayEventEditorDelegate != null) 
                                    && oSinkHelper.m_DisplayEventEditorDelegate.Equals(value))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                            if ((iMax == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Exits after the removal, because the indices have shifted.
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
        /// The cast fails with InvalidCastException if the object is not a connection point
        /// container.
        /// </summary>
        public __CDynaCoolBarEditor_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Unadvises all sinks and releases the connection point. Afterwards an add would look it
        /// up again through Init.
        /// </summary>
        public void Dispose() {
            System.Threading.Monitor.Enter(this);
            try {
                if ((this.m_ConnectionPoint != null)) {
                    if ((this.m_aEventSinkHelpers != null)) {
                        for (int i = 0; (i < this.m_aEventSinkHelpers.Count); i = (i + 1)) {
                            BelraRen.__CDynaCoolBarEditor_SinkHelper oSinkHelper = ((BelraRen.__CDynaCoolBarEditor_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            this.m_ConnectionPoint.Unadvise(oSinkHelper.m_dwCookie);
                        }
                    }
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            System.GC.SuppressFinalize(this);
        }
        event __CDynaCoolBarEditor_DisplayEventEditorEventHandler __CDynaCoolBarEditor_Event.DisplayEventEditor { add { add_DisplayEventEditor(value); } remove { remove_DisplayEventEditor(value); } }
    }
    /// <summary>
    /// Sink for the single event. Every instance the provider creates has a non-null delegate
    /// unless null itself was added as a handler.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __CDynaCoolBarEditor_SinkHelper : BelraRen.__CDynaCoolBarEditor 
    {
        public BelraRen.__CDynaCoolBarEditor_DisplayEventEditorEventHandler m_DisplayEventEditorDelegate;
        /// <summary>
        /// Cookie from Advise, needed by Unadvise in remove and Dispose.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Forwards the three arguments unchanged to the stored handler.
        /// </summary>
        public void DisplayEventEditor(RalleRix.CEvent param0, LormeVio.CParameters param1, RalleRix.CActions param2) {
            if (this.m_DisplayEventEditorDelegate != null) {
                this.m_DisplayEventEditorDelegate(param0, param1, param2);
                return;
            }
        }
        internal __CDynaCoolBarEditor_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_DisplayEventEditorDelegate = null;
        }
    }
}
