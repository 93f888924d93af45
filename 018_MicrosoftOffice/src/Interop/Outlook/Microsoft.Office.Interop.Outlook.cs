/*
 * Connects COM connection-point events raised by Outlook objects to .NET delegates. Each
 * EventProvider wraps an object cast to IConnectionPointContainer. The first add_ call runs Init,
 * which finds the connection point for one event interface and creates a list of sink helpers.
 * Every add_ call then creates a new SinkHelper that holds only the given delegate, advises it on
 * that connection point, and stores the returned cookie in the helper so the matching remove_ call
 * can unadvise it. When the source raises an event it calls the sink method on every advised
 * helper, and only helpers whose field for that event is set pass the call on.
 */
namespace Microsoft.Office.Interop.Outlook
{
    /// <summary>
    /// Defines wrapper class ApplicationEvents_SinkHelper for event sink interface ApplicationEvents.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None), global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ApplicationEvents_SinkHelper : global::Microsoft.Office.Interop.Outlook.ApplicationEvents
    {
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise when a provider registers this helper. It
        /// stays 0 from the constructor until then, and it is the value the provider later passes
        /// to Unadvise to detach exactly this helper and no other.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Each add_ method on the provider creates a new helper and sets exactly one of these
        /// delegate fields on it. The other delegate fields stay null, so a single helper reacts to
        /// only one kind of event.
        /// </summary>
        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ItemSendEventHandler m_ItemSendDelegate;

        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_NewMailEventHandler m_NewMailDelegate;

        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ReminderEventHandler m_ReminderDelegate;

        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_OptionsPagesAddEventHandler m_OptionsPagesAddDelegate;

        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_StartupEventHandler m_StartupDelegate;

        public global::Microsoft.Office.Interop.Outlook.ApplicationEvents_QuitEventHandler m_QuitDelegate;

        /// <summary>
        /// The source calls this on every helper advised on its connection point, and it forwards
        /// only when this helper was made for ItemSend. param1 is passed by ref, so a value the
        /// delegate writes into it goes back to the source. With no delegate set, param1 goes back
        /// unchanged.
        /// </summary>
        public void ItemSend(object param0, ref bool param1)
        {
            // This null check is needed because helpers created for NewMail, Reminder and the
            // other events are advised on the same connection point and receive this call too.
            // Their ItemSend field is null, so for them the call returns without doing anything.
            if ((this.m_ItemSendDelegate != null))
            {
                this.m_ItemSendDelegate(param0, ref param1);
            }
            return;
        }

        /// <summary>
        /// Takes no arguments. It runs the delegate only on the one helper made by add_NewMail;
        /// every other advised helper returns immediately.
        /// </summary>
        public void NewMail()
        {
            if ((this.m_NewMailDelegate != null))
            {
                this.m_NewMailDelegate();
            }
            return;
        }

        /// <summary>
        /// Passes the source's object argument to the delegate as it is, without inspecting or
        /// converting it.
        /// </summary>
        public void Reminder(object param0)
        {
            if ((this.m_ReminderDelegate != null))
            {
                this.m_ReminderDelegate(param0);
            }
            return;
        }

        /// <summary>
        /// Hands the PropertyPages object from the source straight to the delegate. Nothing is
        /// returned, so anything the handler does has to go through that object.
        /// </summary>
        public void OptionsPagesAdd(global::Microsoft.Office.Interop.Outlook.PropertyPages param0)
        {
            if ((this.m_OptionsPagesAddDelegate != null))
            {
                this.m_OptionsPagesAddDelegate(param0);
            }
            return;
        }

        /// <summary>
        /// Same pattern as NewMail: it runs only on a helper whose Startup field was set by
        /// add_Startup.
        /// </summary>
        public void Startup()
        {
            if ((this.m_StartupDelegate != null))
            {
                this.m_StartupDelegate();
            }
            return;
        }

        /// <summary>
        /// On every other helper this returns with no effect, because their Quit field is null.
        /// </summary>
        public void Quit()
        {
            if ((this.m_QuitDelegate != null))
            {
                this.m_QuitDelegate();
            }
            return;
        }

        /// <summary>
        /// The constructor is internal, so helpers are created by the providers in this assembly.
        /// The explicit null and zero assignments equal the field defaults, leaving a helper that
        /// ignores every event until a provider sets one delegate and a cookie.
        /// </summary>
        internal ApplicationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ItemSendDelegate = null;
            this.m_NewMailDelegate = null;
            this.m_ReminderDelegate = null;
            this.m_OptionsPagesAddDelegate = null;
            this.m_StartupDelegate = null;
            this.m_QuitDelegate = null;
            return;
        }
    }

    /// <summary>
    /// Defines wrapper class ApplicationEvents_EventProvider which provides event management for source interface ApplicationEvents.
    /// </summary>
    internal sealed partial class ApplicationEvents_EventProvider : global::Microsoft.Office.Interop.Outlook.ApplicationEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// The source object given to the constructor. Only Init reads it, and it is kept for the
        /// provider's lifetime so that Init can find the connection point again after a full
        /// release.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one helper per active subscription, in the order the subscriptions were added. It
        /// is null before the first add_ call and becomes null again once the last helper is
        /// removed; Init creates a new one.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null here means the provider is not connected. The add_ methods test it to decide
        /// whether Init must run, and remove_ sets it back to null after releasing the COM
        /// reference when the last helper is gone.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for the event interface whose id is built from the byte
        /// array, then starts an empty helper list. It is called only under the provider lock and
        /// only while m_ConnectionPoint is null, which is also when the list is null, so no live
        /// helper is lost.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pICP;
            // 0006304E-0000-0000-C000-000000000046
            global::System.Guid g = new System.Guid(new byte[] {
                    78,
                    48,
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
            // If this lookup throws, m_ConnectionPoint is never assigned, and the next add_ call
            // tries Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pICP);
            this.m_ConnectionPoint = pICP;
            // A new list is created here because remove_ sets the old list to null when it
            // releases the connection point.
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// Subscribes a handler by giving it its own advised helper instead of combining delegates.
        /// For example, adding handlers A and B creates two helpers with two cookies; the source
        /// calls ItemSend on both, so A and B each run once per event.
        /// </summary>
        public void add_ItemSend(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ItemSendEventHandler param0)
        {
            // Locking on this instance makes every add_ and remove_ call run one at a time across
            // all events, because they share m_ConnectionPoint and m_aEventSinkHelpers. The
            // finally block releases the lock even when Init or Advise throws.
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                // Advise runs before the helper is stored, so if it throws, the helper never
                // enters the list and no cookie is kept. The delegate is assigned after Advise, so
                // an event that arrives in between finds the field still null and is skipped.
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_ItemSendDelegate = param0;
                // Adding the same delegate twice creates two helpers, so that handler runs twice
                // per event until it has been removed twice.
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Detaches the first helper whose ItemSend delegate equals param0. Delegate Equals
        /// compares target and method, so a separately created delegate for the same method and
        /// object also matches. A handler that was never added, or a null param0, matches nothing
        /// and changes no state.
        /// </summary>
        public void remove_ItemSend(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ItemSendEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before any add_ call and after the last subscription has been
                // removed; in that case there is nothing to detach.
                if ((this.m_aEventSinkHelpers != null))
                {
                    // Count is read before RemoveAt, so Count == 1 below means the list held a
                    // single helper and is now empty.
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Helpers made for other events have a null ItemSend field and are passed
                        // over.
                        if (((Helper.m_ItemSendDelegate != null)
                                    && (Helper.m_ItemSendDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // The helper's own cookie tells the connection point which sink to
                            // drop. The helper is already out of the list at this point, so it
                            // cannot be matched again.
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            // For example, with one ItemSend handler Count is 1 and i is 0. After
                            // RemoveAt the list is empty, so the connection point is released and
                            // both fields are nulled, and the next add_ call runs Init again.
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, so one remove_ call undoes one add_
                            // call. Stopping here also keeps the loop, whose limit is the old
                            // Count, from indexing past the end of the list that has just shrunk.
                            break;
                        }
                    }
                }
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Follows the same steps as add_ItemSend but sets only m_NewMailDelegate. A NewMail helper
        /// therefore ignores ItemSend and every other event.
        /// </summary>
        public void add_NewMail(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_NewMailEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                // The cookie is the only link between this helper and its registration, and
                // remove_NewMail relies on it being stored here.
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_NewMailDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Matches only on m_NewMailDelegate, so a handler added through a different event's add_
        /// method is never removed by this call.
        /// </summary>
        public void remove_NewMail(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_NewMailEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_NewMailDelegate != null)
                                    && (Helper.m_NewMailDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            // Whichever event removes the last helper releases the shared
                            // connection point; subscriptions to other events keep it alive,
                            // because they count toward the list.
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Each Reminder subscription gets its own advised helper and cookie, exactly as
        /// add_ItemSend does.
        /// </summary>
        public void add_Reminder(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ReminderEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_ReminderDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Detaches one Reminder helper at most per call. Helpers made for other events are skipped
        /// because their Reminder field is null.
        /// </summary>
        public void remove_Reminder(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_ReminderEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_ReminderDelegate != null)
                                    && (Helper.m_ReminderDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Creates and advises a helper whose only set field is m_OptionsPagesAddDelegate.
        /// </summary>
        public void add_OptionsPagesAdd(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_OptionsPagesAddEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_OptionsPagesAddDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// If the list is null or has no matching delegate, the method leaves the list and the
        /// connection point untouched.
        /// </summary>
        public void remove_OptionsPagesAdd(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_OptionsPagesAddEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_OptionsPagesAddDelegate != null)
                                    && (Helper.m_OptionsPagesAddDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// The Init check comes before every Advise, so subscribing to Startup first connects the
        /// provider just as any other event would.
        /// </summary>
        public void add_Startup(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_StartupEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_StartupDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Removing the last Startup helper while other events are still subscribed leaves the
        /// connection point open, because Count counts helpers for all events.
        /// </summary>
        public void remove_Startup(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_StartupEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_StartupDelegate != null)
                                    && (Helper.m_StartupDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Adds a Quit helper under the same lock and with the same cookie handling as the other
        /// add_ methods.
        /// </summary>
        public void add_Quit(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_QuitEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper();
                int Cookie = 0;
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_QuitDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Removes the first helper whose Quit delegate equals param0. After that, no more Quit
        /// calls reach that handler.
        /// </summary>
        public void remove_Quit(global::Microsoft.Office.Interop.Outlook.ApplicationEvents_QuitEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.ApplicationEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_QuitDelegate != null)
                                    && (Helper.m_QuitDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. Construction does not connect anything; the first add_ call
        /// does that.
        /// </summary>
        public ApplicationEvents_EventProvider(object container) : 
                base()
        {
            m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Runs this object's Finalize directly, then tells the garbage collector not to call it
        /// again, so the finalization work happens only once.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Defines wrapper class OutlookBarPaneEvents_SinkHelper for event sink interface OutlookBarPaneEvents.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None), global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OutlookBarPaneEvents_SinkHelper : global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents
    {
        /// <summary>
        /// Set from Advise by the provider and passed back to Unadvise. It is 0 until the provider
        /// sets it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The provider's add_ methods set one of these two fields per helper, so each helper
        /// forwards one kind of event.
        /// </summary>
        public global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeNavigateEventHandler m_BeforeNavigateDelegate;

        public global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeGroupSwitchEventHandler m_BeforeGroupSwitchDelegate;

        /// <summary>
        /// The flag in param1 is passed by ref, both to the delegate and back to the source, so a
        /// value the handler writes goes back to the caller. With no delegate set, the flag goes
        /// back as it came in.
        /// </summary>
        public void BeforeNavigate(global::Microsoft.Office.Interop.Outlook.OutlookBarShortcut param0, ref bool param1)
        {
            if ((this.m_BeforeNavigateDelegate != null))
            {
                this.m_BeforeNavigateDelegate(param0, ref param1);
            }
            return;
        }

        /// <summary>
        /// Same forwarding as BeforeNavigate, with an OutlookBarGroup in place of a shortcut. It
        /// runs only on helpers created by add_BeforeGroupSwitch.
        /// </summary>
        public void BeforeGroupSwitch(global::Microsoft.Office.Interop.Outlook.OutlookBarGroup param0, ref bool param1)
        {
            if ((this.m_BeforeGroupSwitchDelegate != null))
            {
                this.m_BeforeGroupSwitchDelegate(param0, ref param1);
            }
            return;
        }

        /// <summary>
        /// Starts with a zero cookie and no delegates, so the helper ignores both events until a
        /// provider sets it up.
        /// </summary>
        internal OutlookBarPaneEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_BeforeNavigateDelegate = null;
            this.m_BeforeGroupSwitchDelegate = null;
            return;
        }
    }

    /// <summary>
    /// Defines wrapper class OutlookBarPaneEvents_EventProvider which provides event management for source interface OutlookBarPaneEvents.
    /// </summary>
    internal sealed partial class OutlookBarPaneEvents_EventProvider : global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Cast from the constructor argument and read only in Init.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Null until the first add_ call, and null again after the last remove_ call releases the
        /// connection point.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means the provider is not connected, and the next add_ call runs Init.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for this interface and creates an empty helper list. It runs
        /// only while m_ConnectionPoint is null, under the provider lock.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pICP;
            // 0006307A-0000-0000-C000-000000000046
            global::System.Guid g = new System.Guid(new byte[] {
                    122,
                    48,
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
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pICP);
            this.m_ConnectionPoint = pICP;
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// Connects on first use, then advises a new helper that carries only this handler and
        /// records it in the list.
        /// </summary>
        public void add_BeforeNavigate(global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeNavigateEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper();
                int Cookie = 0;
                // If Advise throws, the helper is never added to the list, and the finally block
                // still releases the lock.
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_BeforeNavigateDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Finds the first helper whose BeforeNavigate delegate equals param0, removes it from the
        /// list, unadvises its cookie, and stops. A handler that is not in the list leaves
        /// everything unchanged.
        /// </summary>
        public void remove_BeforeNavigate(global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeNavigateEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    // Count holds the size before removal, so it still equals 1 after RemoveAt
                    // when the last helper is being removed.
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_BeforeNavigateDelegate != null)
                                    && (Helper.m_BeforeNavigateDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            // Releasing here, and nulling both fields, puts the provider back in
                            // its unconnected state, so a later add_ call runs Init again.
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Like add_BeforeNavigate, but sets m_BeforeGroupSwitchDelegate, so the new helper reacts
        /// only to BeforeGroupSwitch.
        /// </summary>
        public void add_BeforeGroupSwitch(global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeGroupSwitchEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper Helper = new global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper();
                int Cookie = 0;
                this.m_ConnectionPoint.Advise(Helper, out Cookie);
                Helper.m_dwCookie = Cookie;
                Helper.m_BeforeGroupSwitchDelegate = param0;
                this.m_aEventSinkHelpers.Add(Helper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Skips BeforeNavigate helpers, whose BeforeGroupSwitch field is null, and removes at most
        /// one matching helper per call.
        /// </summary>
        public void remove_BeforeGroupSwitch(global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_BeforeGroupSwitchEventHandler param0)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if ((this.m_aEventSinkHelpers != null))
                {
                    int Count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; (i < Count); i = (i + 1))
                    {
                        global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper Helper = ((global::Microsoft.Office.Interop.Outlook.OutlookBarPaneEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        if (((Helper.m_BeforeGroupSwitchDelegate != null)
                                    && (Helper.m_BeforeGroupSwitchDelegate.Equals(param0) == true)))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(Helper.m_dwCookie);
                            if ((Count == 1))
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
            return;
        }

        /// <summary>
        /// Throws InvalidCastException if container is not a connection point container. Nothing is
        /// advised until the first add_ call.
        /// </summary>
        public OutlookBarPaneEvents_EventProvider(object container) : 
                base()
        {
            m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Runs Finalize once directly and suppresses the collector's own call to it, so it does
        /// not run a second time.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Defines wrapper class OlkPageControlEvents_SinkHelper for event sink interface OlkPageControlEvents.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None), global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OlkPageControlEvents_SinkHelper : global::Microsoft.Office.Interop.Outlook.OlkPageControlEvents
    {
        /// <summary>
        /// This helper holds only a cookie and has no delegate fields, so it passes no calls on to
        /// handlers.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Sets the cookie to its default of 0.
        /// </summary>
        internal OlkPageControlEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            return;
        }
    }

    /// <summary>
    /// Defines wrapper class OlkPageControlEvents_EventProvider which provides event management for source interface OlkPageControlEvents.
    /// </summary>
    internal sealed partial class OlkPageControlEvents_EventProvider : global::Microsoft.Office.Interop.Outlook.OlkPageControlEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Assigned once by the constructor's cast and read by Init when it looks up the connection
        /// point.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Created empty by Init; until then it is null.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null until Init assigns the connection point found for this interface.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Performs the same lookup as the other providers' Init methods, using the interface id
        /// built from the byte array below, and replaces the helper list with an empty one.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pICP;
            // 000672F9-0000-0000-C000-000000000046
            global::System.Guid g = new System.Guid(new byte[] {
                    249,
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
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pICP);
            this.m_ConnectionPoint = pICP;
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// The cast fails with InvalidCastException if container is not a connection point container.
        /// </summary>
        public OlkPageControlEvents_EventProvider(object container) : 
                base()
        {
            m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        /// <summary>
        /// Calls Finalize directly, then SuppressFinalize so the collector does not finalize this
        /// object again.
        /// </summary>
        public void Dispose()
        {
            this.Finalize();
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Defines wrapper class ExplorerEvents_10_SinkHelper for event sink interface ExplorerEvents_10.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None), global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class ExplorerEvents_10_SinkHelper : global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10
    {
        /// <summary>
        /// Receives the cookie from Advise; Unadvise needs it to detach this one helper.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// A helper set up for one event carries just one of these sixteen delegates. Every other
        /// field stays null, so that helper ignores the other events.
        /// </summary>
        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_ActivateEventHandler m_ActivateDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_FolderSwitchEventHandler m_FolderSwitchDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeFolderSwitchEventHandler m_BeforeFolderSwitchDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_ViewSwitchEventHandler m_ViewSwitchDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeViewSwitchEventHandler m_BeforeViewSwitchDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_DeactivateEventHandler m_DeactivateDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_SelectionChangeEventHandler m_SelectionChangeDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_CloseEventHandler m_CloseDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeMaximizeEventHandler m_BeforeMaximizeDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeMinimizeEventHandler m_BeforeMinimizeDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeMoveEventHandler m_BeforeMoveDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeSizeEventHandler m_BeforeSizeDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeItemCopyEventHandler m_BeforeItemCopyDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeItemCutEventHandler m_BeforeItemCutDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_BeforeItemPasteEventHandler m_BeforeItemPasteDelegate;

        public global::Microsoft.Office.Interop.Outlook.ExplorerEvents_10_AttachmentSelectionChangeEventHandler m_AttachmentSelectionChangeDelegate;

        /// <summary>
        /// Returns without effect unless this helper was made for Activate.
        /// </summary>
        public void Activate()
        {
            if ((this.m_ActivateDelegate != null))
            {
                this.m_ActivateDelegate();
            }
            return;
        }

        public void FolderSwitch()
        {
            if ((this.m_FolderSwitchDelegate != null))
            {
                this.m_FolderSwitchDelegate();
            }
            return;
        }

        /// <summary>
        /// param0 is passed through untouched as an object, and param1 goes by ref, so a value the
        /// delegate assigns to it goes back to the source.
        /// </summary>
        public void BeforeFolderSwitch(object param0, ref bool param1)
        {
            if ((this.m_BeforeFolderSwitchDelegate != null))
            {
                this.m_BeforeFolderSwitchDelegate(param0, ref param1);
            }
            return;
        }

        public void ViewSwitch()
        {
            if ((this.m_ViewSwitchDelegate != null))
            {
                this.m_ViewSwitchDelegate();
            }
            return;
        }

        public void BeforeViewSwitch(object param0, ref bool param1)
        {
            if ((this.m_BeforeViewSwitchDelegate != null))
            {
                this.m_BeforeViewSwitchDelegate(param0, ref param1);
            }
            return;
        }

        public void Deactivate()
        {
            if ((this.m_DeactivateDelegate != null))
            {
                this.m_DeactivateDelegate();
            }
            return;
        }

        public void SelectionChange()
        {
            if ((this.m_SelectionChangeDelegate != null))
            {
                this.m_SelectionChangeDelegate();
            }
            return;
        }

        public void Close()
        {
            if ((this.m_CloseDelegate != null))
            {
                this.m_CloseDelegate();
            }
            return;
        }

        /// <summary>
        /// Each Before… method with a single ref bool passes that flag by reference to the
        /// delegate, so a value the delegate writes returns to the source. If no delegate is set,
        /// the flag comes back unchanged.
        /// </summary>
        public void BeforeMaximize(ref bool param0)
        {
            if ((this.m_BeforeMaximizeDelegate != null))
            {
                this.m_BeforeMaximizeDelegate(ref param0);
            }
            return;
        }

        public void BeforeMinimize(ref bool param0)
        {
            if ((this.m_BeforeMinimizeDelegate != null))
            {
                this.m_BeforeMinimizeDelegate(ref param0);
            }
            return;
        }

        public void BeforeMove(ref bool param0)
        {
            if ((this.m_BeforeMoveDelegate != null))
            {
                this.m_BeforeMoveDelegate(ref param0);
            }
            return;
        }

        public void BeforeSize(ref bool param0)
        {
            if ((this.m_BeforeSizeDelegate != null))
            {
                this.m_BeforeSizeDelegate(ref param0);
            }
            return;
        }

        public void BeforeItemCopy(ref bool param0)
        {
            if ((this.m_BeforeItemCopyDelegate != null))
            {
                this.m_BeforeItemCopyDelegate(ref param0);
            }
            return;
        }

        public void BeforeItemCut(ref bool param0)
        {
            if ((this.m_BeforeItemCutDelegate != null))
            {
                this.m_BeforeItemCutDelegate(ref param0);
            }
            return;
        }

        /// <summary>
        /// Both param0 and param2 are by-ref, so the delegate can replace the object in param0 and
        /// set the flag in param2, and both values go back to the source. The MAPIFolder in param1
        /// is passed by value.
        /// </summary>
        public void BeforeItemPaste(ref object param0, global::Microsoft.Office.Interop.Outlook.MAPIFolder param1, ref bool param2)
        {
            if ((this.m_BeforeItemPasteDelegate != null))
            {
                this.m_BeforeItemPasteDelegate(ref param0, param1, ref param2);
            }
            return;
        }

        /// <summary>
        /// Forwards only on a helper whose AttachmentSelectionChange field is set.
        /// </summary>
        public void AttachmentSelectionChange()
        {
            if ((this.m_AttachmentSelectionChangeDelegate != null))
            {
                this.m_AttachmentSelectionChangeDelegate();
            }
            return;
        }

        /// <summary>
        /// Starts every delegate at null and the cookie at 0, so a new helper ignores every event
        /// until one delegate is assigned.
        /// </summary>
        internal ExplorerEvents_10_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ActivateDelegate = null;
            this.m_FolderSwitchDelegate = null;
            this.m_BeforeFolderSwitchDelegate = null;
            this.m_ViewSwitchDelegate = null;
            this.m_BeforeViewSwitchDelegate = null;
            this.m_DeactivateDelegate = null;
            this.m_SelectionChangeDelegate = null;
            this.m_CloseDelegate = null;
            this.m_BeforeMaximizeDelegate = null;
            this.m_BeforeMinimizeDelegate = null;
            this.m_BeforeMoveDelegate = null;
            this.m_BeforeSizeDelegate = null;
            this.m_BeforeItemCopyDelegate = null;
            this.m_BeforeItemCutDelegate = null;
            this.m_BeforeItemPasteDelegate = null;
            this.m_AttachmentSelectionChangeDelegate = null;
            return;
        }
    }
}
