/*
 * Exposes COM inspector events as .NET events by connecting sink helper objects to the COM
 * object's connection point. The constructor keeps the connection point container, and the first
 * add on any event runs Init to find the connection point and create the helper list. Each add
 * creates its own helper, advises it and stores the returned cookie. Each remove finds the first
 * helper holding an equal delegate, unadvises it by cookie and drops it from the list. When the
 * last helper of any event goes, the connection point is released and both fields are reset, so a
 * later add starts over with Init.
 */
namespace Microsoft.Office.Interop.Outlook
{
    using System;

    internal sealed partial class InspectorEvents_10_EventProvider : InspectorEvents_10_Event, IDisposable
    {
        /// <summary>
        /// The constructor sets this once and nothing changes it afterwards. Init needs it every
        /// time the connection point has to be found again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one InspectorEvents_10_SinkHelper per subscription, across all events. It is null
        /// before the first add and again after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected. Adds call Init when they see null, and the last remove
        /// releases the connection point and sets this back to null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Finds the connection point for the event interface and starts an empty helper list. It
        /// runs under the lock and only while m_ConnectionPoint is null. Both fields are set and
        /// cleared together, so a list that still holds helpers is never replaced.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP;
            // These 16 bytes form the interface ID passed to FindConnectionPoint. The Guid(byte[])
            // constructor needs exactly 16 bytes, which this array has.
            byte[] rguid = new byte[] { 
                0x2a, 0x30, 6, 0, 0, 0, 0, 0, 0xc0, 0, 0, 0, 0, 0, 0, 70
             };
            Guid riid = new Guid(rguid);
            // A failing HRESULT here surfaces as an exception before either field is set. The add
            // that called Init then fails, and the next add tries Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
            this.m_ConnectionPoint = pCP;
            // A fresh list is needed each time, because the last remove sets the old list to null.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public event InspectorEvents_10_ActivateEventHandler Activate
        {
            add
            {
                // Locking on this serializes every add and remove of every event on this provider,
                // which keeps m_ConnectionPoint and the list in step.
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    // Every add creates its own helper and its own connection. Adding the same
                    // handler twice therefore gives two helpers and two cookies.
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    // Advise connects the helper to the COM source and returns the cookie that
                    // Unadvise needs later. If Advise throws, the helper is never added to the
                    // list.
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    // Only this event's field is set on the helper. The remove paths of the other
                    // events skip helpers whose own field is null.
                    sinkHelper.m_ActivateDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // This is null when nothing was ever added or the last helper was removed, and
                    // removing then does nothing.
                    if (this.m_aEventSinkHelpers != null)
                    {
                        // The count covers helpers of every event, not only Activate, and it is
                        // read once before any removal.
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        // This test keeps the do-while from reading index 0 of an empty list.
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                // The null check skips helpers of other events before Equals is
                                // called. Delegate Equals matches the same method on the same
                                // target, so an equal but separately created delegate also
                                // matches.
                                if ((helper.m_ActivateDelegate != null) && helper.m_ActivateDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    // The stored cookie tells the connection point which of its
                                    // sinks to disconnect.
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    // Example: with two helpers sinkCount is 2 and the connection point
                                    // stays. With one, it is released, and the next add runs Init
                                    // again.
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    // Stopping at the first match removes one subscription per
                                    // call. It is also required because RemoveAt shifts the later
                                    // items down, so sinkCount no longer equals the list's count.
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_DeactivateEventHandler Deactivate
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_DeactivateDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                // Example: Deactivate was added twice with handler h, giving
                                // helpers at indexes 0 and 1. One remove of h matches index 0,
                                // unadvises it and breaks, and the other helper moves to index 0.
                                // A second remove is needed to drop that one too.
                                if ((helper.m_DeactivateDelegate != null) && helper.m_DeactivateDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_CloseEventHandler Close
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_CloseDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_CloseDelegate != null) && helper.m_CloseDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    // Example: the list holds one Activate helper and one Close
                                    // helper. Removing the Close handler sees sinkCount 2, so only
                                    // its cookie is unadvised and the connection point stays for
                                    // Activate.
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_BeforeMaximizeEventHandler BeforeMaximize
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeMaximizeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                // If no helper holds an equal delegate, the loop runs up to
                                // sinkCount and ends with no change and no error.
                                if ((helper.m_BeforeMaximizeDelegate != null) && helper.m_BeforeMaximizeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_BeforeMinimizeEventHandler BeforeMinimize
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeMinimizeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_BeforeMinimizeDelegate != null) && helper.m_BeforeMinimizeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        // ReleaseComObject drops the runtime callable wrapper's
                                        // reference to the connection point. Setting both fields
                                        // to null afterwards keeps the next add from using the
                                        // released object.
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_BeforeMoveEventHandler BeforeMove
        {
            add
            {
                lock (this)
                {
                    // Init runs inside the lock, so two threads adding at the same time cannot
                    // both see a null connection point and create two lists.
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeMoveDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_BeforeMoveDelegate != null) && helper.m_BeforeMoveDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    // Unadvise uses this helper's own cookie, so other helpers
                                    // stay connected, including other BeforeMove handlers.
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_BeforeSizeEventHandler BeforeSize
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeSizeDelegate = value;
                    // The helper joins the list only after Advise succeeded and its cookie was
                    // stored. Every listed helper therefore has a cookie that remove can pass to
                    // Unadvise.
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_BeforeSizeDelegate != null) && helper.m_BeforeSizeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        // This branch runs only when the list held one helper
                                        // before RemoveAt. The list is empty now, so dropping it
                                        // loses nothing.
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_PageChangeEventHandler PageChange
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        // After the last remove has released the connection point, this check sees
                        // null again and Init fetches a new one from the same container.
                        this.Init();
                    }
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_PageChangeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_PageChangeDelegate != null) && helper.m_PageChangeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        public event InspectorEvents_10_AttachmentSelectionChangeEventHandler AttachmentSelectionChange
        {
            add
            {
                lock (this)
                {
                    if (this.m_ConnectionPoint == null)
                    {
                        this.Init();
                    }
                    // Each helper is a separate sink object with its own cookie, so unadvising one
                    // leaves the others connected.
                    InspectorEvents_10_SinkHelper sinkHelper = new InspectorEvents_10_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_AttachmentSelectionChangeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (this.m_aEventSinkHelpers != null)
                    {
                        int sinkCount = this.m_aEventSinkHelpers.Count;
                        int index = 0;
                        if (0 < sinkCount)
                        {
                            do
                            {
                                InspectorEvents_10_SinkHelper helper = (InspectorEvents_10_SinkHelper)this.m_aEventSinkHelpers[index];
                                if ((helper.m_AttachmentSelectionChangeDelegate != null) && helper.m_AttachmentSelectionChangeDelegate.Equals(value))
                                {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                    if (sinkCount <= 1)
                                    {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index++;
                            }
                            while (index < sinkCount);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException if container does not implement
        /// IConnectionPointContainer. Nothing connects until the first add.
        /// </summary>
        public InspectorEvents_10_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Reflection finds the non-public instance Finalize method on the runtime type and
            // calls it now.
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            // Suppressing finalization afterwards keeps the garbage collector from running the
            // finalizer a second time.
            GC.SuppressFinalize(this);
        }
    }
}
