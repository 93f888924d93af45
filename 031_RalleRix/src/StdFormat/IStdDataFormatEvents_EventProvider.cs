/*
 * Turns the Format, UnFormat and Changed COM events into .NET delegate subscriptions. The
 * constructor only stores the container. The first add_ call runs Init, which looks up the
 * connection point and creates the sink list. Each add_ advises a new sink helper that holds one
 * handler and its cookie. Each remove_ unadvises the first helper holding an equal handler, and
 * drops the connection point when the last helper goes. Add and remove lock on this instance.
 */
namespace StdFormat
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;

    internal sealed partial class IStdDataFormatEvents_EventProvider : IStdDataFormatEvents_Event, IDisposable
    {
        /// <summary>
        /// The source object given to the constructor. Only Init reads it.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one advised sink helper per added handler. It is null before the first add and
        /// after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected yet. The add_ methods test it to decide whether Init must run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs from the first add_ call, under that caller's lock. If FindConnectionPoint throws,
        /// m_ConnectionPoint stays null and the next add tries again.
        /// </summary>
        private void Init()
        {
            // The interface ID passed to FindConnectionPoint, built from raw bytes.
            Guid riid = new Guid(new byte[] { 0xd0, 0x3e, 0xf1, 0xc2, 0xb0, 0x91, 0xd0, 0x11, 0x94, 0x84, 0, 160, 0xc9, 0x11, 0x10, 0xed });
            IConnectionPoint point = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out point);
            this.m_ConnectionPoint = point;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call creates its own helper and Advise registration, so adding the same handler
        /// twice advises twice and needs two removes. If Advise throws, nothing is stored and the
        /// finally block still releases the lock.
        /// </summary>
        public void add_Changed(IStdDataFormatEvents_ChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IStdDataFormatEvents_SinkHelper helper = new IStdDataFormatEvents_SinkHelper();
                int pdwCookie = 0;
                // The cookie is kept on the helper so that remove_Changed can Unadvise exactly
                // this registration.
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                // Only this delegate is set, so the helper's Format and UnFormat callbacks do
                // nothing.
                helper.m_ChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Changed, but the helper carries only a Format handler.
        /// </summary>
        public void add_Format(IStdDataFormatEvents_FormatEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IStdDataFormatEvents_SinkHelper helper = new IStdDataFormatEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_FormatDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the same steps as add_Changed, for an UnFormat handler.
        /// </summary>
        public void add_UnFormat(IStdDataFormatEvents_UnFormatEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IStdDataFormatEvents_SinkHelper helper = new IStdDataFormatEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(helper, out pdwCookie);
                helper.m_dwCookie = pdwCookie;
                helper.m_UnFormatDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Passes both fields by reference to EventProviderSinks.Release, so that call may change
        /// them. It then suppresses finalization of this instance.
        /// </summary>
        public void Dispose()
        {
            global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Removes the first helper whose Changed delegate equals the handler, then unadvises its
        /// cookie. Nothing happens if no add ran, if the list was cleared, or if nothing matches.
        /// For example, with three helpers and a match at index 1, count is 3, so that helper is
        /// removed and unadvised and the connection point is kept.
        /// </summary>
        public void remove_Changed(IStdDataFormatEvents_ChangedEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IStdDataFormatEvents_SinkHelper helper = (IStdDataFormatEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Helpers from add_Format or add_UnFormat have a null Changed delegate and
                        // are skipped. Equals compares the delegates' targets and methods.
                        if ((helper.m_ChangedDelegate != null) && helper.m_ChangedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count is taken before RemoveAt, so a value of 1 means the list is
                            // now empty. The connection point is then released and both fields
                            // cleared, so the next add calls Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Leaving at once matters because count still holds the old length, so
                            // continuing the loop could index past the shortened list.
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
        /// Mirrors remove_Changed but matches on the Format delegate.
        /// </summary>
        public void remove_Format(IStdDataFormatEvents_FormatEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IStdDataFormatEvents_SinkHelper helper = (IStdDataFormatEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_FormatDelegate != null) && helper.m_FormatDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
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
        /// Mirrors remove_Changed but matches on the UnFormat delegate.
        /// </summary>
        public void remove_UnFormat(IStdDataFormatEvents_UnFormatEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IStdDataFormatEvents_SinkHelper helper = (IStdDataFormatEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_UnFormatDelegate != null) && helper.m_UnFormatDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
                            {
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
        /// No connection is made here. A container that lacks IConnectionPointContainer makes this
        /// cast throw InvalidCastException.
        /// </summary>
        public IStdDataFormatEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }
        /// <summary>
        /// These explicit event implementations route += and -= to the matching add_ and remove_
        /// methods.
        /// </summary>
        event IStdDataFormatEvents_FormatEventHandler IStdDataFormatEvents_Event.Format { add { add_Format(value); } remove { remove_Format(value); } }
        event IStdDataFormatEvents_UnFormatEventHandler IStdDataFormatEvents_Event.UnFormat { add { add_UnFormat(value); } remove { remove_UnFormat(value); } }
        event IStdDataFormatEvents_ChangedEventHandler IStdDataFormatEvents_Event.Changed { add { add_Changed(value); } remove { remove_Changed(value); } }
    }
}
