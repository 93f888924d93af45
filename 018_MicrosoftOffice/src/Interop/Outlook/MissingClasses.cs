/*
 * Connects .NET event handlers to a COM text-box event source through its connection point, and
 * forwards info-bar event callbacks to delegates. The provider wraps an object that must implement
 * IConnectionPointContainer. When the first handler is added to any of its events, it looks up one
 * connection point and creates a list of sink helpers; both are kept after that. Each added
 * handler gets its own sink helper, which is advised on that connection point, and the returned
 * cookie is stored on the helper so removal can unadvise exactly that connection. When the last
 * helper in the shared list is removed, the connection point is released and both fields are
 * cleared, so a later add starts over. Every add and remove accessor locks on the provider
 * instance because they all share that state.
 */
using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;

namespace Microsoft.Office.Interop.Outlook
{
    
    
    internal sealed partial class OlkTextBoxEvents_EventProvider : Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_Event, System.IDisposable
    {
        
        /// <summary>
        /// Set once by the constructor and read only by Init. It is kept for the provider's whole
        /// life so Init can look up the connection point again after a full teardown.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per added handler, across all thirteen events. It is null before
        /// the first add and again after the last remove, so its count covers handlers of every
        /// event together.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Null means either no handler has been added yet or the last one was removed. Each add
        /// accessor tests this field to decide whether Init must run first.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only from an add accessor, while the lock on this instance is held, and only when
        /// m_ConnectionPoint is null. It fills both the connection point and the helper list, and
        /// every accessor relies on that pair.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // Guid(byte[]) needs exactly sixteen bytes. These values, in this order, name the
            // event interface whose connection point the container is asked for.
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 230;
            guidBytes[1] = 114;
            guidBytes[2] = 6;
            guidBytes[3] = 0;
            guidBytes[4] = 0;
            guidBytes[5] = 0;
            guidBytes[6] = 0;
            guidBytes[7] = 0;
            guidBytes[8] = 192;
            guidBytes[9] = 0;
            guidBytes[10] = 0;
            guidBytes[11] = 0;
            guidBytes[12] = 0;
            guidBytes[13] = 0;
            guidBytes[14] = 0;
            guidBytes[15] = 70;
            System.Guid eventsGuid = new System.Guid(guidBytes);
            // The connection point returned here is reused for every later Advise and Unadvise
            // until the last helper is removed.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out pCP);
            this.m_ConnectionPoint = pCP;
            // A new empty list is made here because the remove accessors set the list to null at
            // the same time as they clear the connection point.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Each of the thirteen events uses this same add and remove scheme and differs only in
        /// which delegate field of the helper it sets and tests; this one uses m_ClickDelegate.
        /// </summary>
        public event OlkTextBoxEvents_ClickEventHandler Click
        {
            add
            {
                // Every accessor of every event locks this same object because they all read and
                // replace m_ConnectionPoint and m_aEventSinkHelpers. The finally block below pairs
                // this Enter with Exit.
                System.Threading.Monitor.Enter(this);
                try
                {
                    // After Init, both the connection point and the list are non-null for the rest
                    // of this accessor.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    // A separate helper is made for every handler added, and only its
                    // m_ClickDelegate is assigned. The remove accessors find a helper for a given
                    // event by testing just that one field.
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    // Advise registers the helper with the event source and returns a cookie for
                    // this one connection. Because it runs before the list changes, an exception
                    // from Advise leaves the list as it was.
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    // The cookie stays on the helper because Unadvise needs it later to end
                    // exactly this connection and no other.
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_ClickDelegate = value;
                    // The helper is added at the end, so the list stays in the order handlers were
                    // added, and removal scans it from the front.
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    // Runs even when Init or Advise throws, so the lock is never left held.
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // The list is null before any add and after the last remove has torn
                    // everything down. In that state a remove does nothing, just as it does when
                    // no helper matches.
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        // The count is read before anything is removed. It is compared with 1
                        // below to tell whether the helper being removed is the last one for any
                        // event.
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Helpers added for other events have a null Click field and are
                            // skipped. Equals compares delegates by their target and method, so a
                            // handler rebuilt from the same method on the same object still
                            // matches.
                            if (((sinkHelper.m_ClickDelegate != null) 
                                        && sinkHelper.m_ClickDelegate.Equals(value)))
                            {
                                // Only the first matching helper is removed, and the loop always
                                // breaks right after. The index shift caused by RemoveAt therefore
                                // never reaches a later iteration.
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The helper has already left the list; its saved cookie now ends
                                // its connection with the event source.
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Count still holds the size before removal. With three helpers,
                                // count is 3, two remain, and the connection point stays in place
                                // for them.
                                if ((count > 1))
                                {
                                    break;
                                }
                                // Reached only when count was 1, so the list is now empty.
                                // ReleaseComObject drops this wrapper's reference to the
                                // connection point.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                // Clearing both fields makes the next add run Init again rather
                                // than advise on a released connection point.
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_DoubleClickDelegate. Handlers for this event and for Click share one list and
        /// one connection point.
        /// </summary>
        public event OlkTextBoxEvents_DoubleClickEventHandler DoubleClick
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_DoubleClickDelegate = value;
                    // Adding the same handler twice creates two helpers with two cookies. Each
                    // remove unadvises only one of them, so it takes two removes to stop both.
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_DoubleClickDelegate != null) 
                                        && sinkHelper.m_DoubleClickDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: one Click and one DoubleClick handler give count 2
                                // here. Removing the DoubleClick handler leaves the Click helper
                                // and keeps the connection point.
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_MouseDownDelegate. The handler is stored on the helper unchanged, and the
        /// arguments it receives come from the event source.
        /// </summary>
        public event OlkTextBoxEvents_MouseDownEventHandler MouseDown
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_MouseDownDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // If this handler was never added, or has already been removed, no
                            // helper matches. The loop then ends without touching the list or the
                            // connection point.
                            if (((sinkHelper.m_MouseDownDelegate != null) 
                                        && sinkHelper.m_MouseDownDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_MouseMoveDelegate.
        /// </summary>
        public event OlkTextBoxEvents_MouseMoveEventHandler MouseMove
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // After a full teardown this Init looks the connection point up again from the
                    // container kept since construction, rather than reusing the released one.
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_MouseMoveDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_MouseMoveDelegate != null) 
                                        && sinkHelper.m_MouseMoveDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with MouseMove handlers A then B added, removing B
                                // scans index 0 (A, no match), then index 1 (B), removes it with
                                // count 2 and keeps the connection.
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_MouseUpDelegate.
        /// </summary>
        public event OlkTextBoxEvents_MouseUpEventHandler MouseUp
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    // Each add makes its own Advise call, so n handlers across all events mean n
                    // separate connections on one connection point.
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_MouseUpDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_MouseUpDelegate != null) 
                                        && sinkHelper.m_MouseUpDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                // This break leaves the loop before it reads m_aEventSinkHelpers
                                // again, which was just set to null.
                                break;
                            }
                        }
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_EnterDelegate. The Monitor.Enter calls inside it are the thread lock, not
        /// this event.
        /// </summary>
        public event OlkTextBoxEvents_EnterEventHandler Enter
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_EnterDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // Equality is tested on the delegate passed to remove. Removing a
                            // different delegate that happens to wrap another method leaves every
                            // helper in place.
                            if (((sinkHelper.m_EnterDelegate != null) 
                                        && sinkHelper.m_EnterDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_ExitDelegate. Removal order does not matter: whichever helper goes last
        /// triggers the release, whatever event it belongs to.
        /// </summary>
        public event OlkTextBoxEvents_ExitEventHandler Exit
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_ExitDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_ExitDelegate != null) 
                                        && sinkHelper.m_ExitDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                // The helper is unadvised only after it has left the list. If
                                // Unadvise throws, the helper is already gone from the list, and
                                // the finally block still releases the lock.
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_KeyDownDelegate.
        /// </summary>
        public event OlkTextBoxEvents_KeyDownEventHandler KeyDown
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_KeyDownDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            // A helper for KeyDown is found only through this field, so helpers
                            // for KeyUp or KeyPress never match here, even when they hold the same
                            // delegate.
                            if (((sinkHelper.m_KeyDownDelegate != null) 
                                        && sinkHelper.m_KeyDownDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_KeyPressDelegate. If a null handler is added, a helper is still created and
        /// advised. No remove ever matches it, because the null test on the field skips it, so the
        /// connection point stays in place while it remains.
        /// </summary>
        public event OlkTextBoxEvents_KeyPressEventHandler KeyPress
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_KeyPressDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_KeyPressDelegate != null) 
                                        && sinkHelper.m_KeyPressDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_KeyUpDelegate.
        /// </summary>
        public event OlkTextBoxEvents_KeyUpEventHandler KeyUp
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_KeyUpDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_KeyUpDelegate != null) 
                                        && sinkHelper.m_KeyUpDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: if only one KeyUp handler exists, count is 1. It is
                                // removed and unadvised, this test fails, and teardown follows.
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_ChangeDelegate. Example: Change handler A and KeyUp handler B are added.
        /// Removing A sees count 2 and keeps the connection. Removing B then sees count 1,
        /// unadvises, releases the connection point and clears the list.
        /// </summary>
        public event OlkTextBoxEvents_ChangeEventHandler Change
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_ChangeDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_ChangeDelegate != null) 
                                        && sinkHelper.m_ChangeDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_AfterUpdateDelegate.
        /// </summary>
        public event OlkTextBoxEvents_AfterUpdateEventHandler AfterUpdate
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_AfterUpdateDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_AfterUpdateDelegate != null) 
                                        && sinkHelper.m_AfterUpdateDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Works on m_BeforeUpdateDelegate, the last of the thirteen events that share this
        /// provider's state and lock.
        /// </summary>
        public event OlkTextBoxEvents_BeforeUpdateEventHandler BeforeUpdate
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_ConnectionPoint == null))
                    {
                        this.Init();
                    }
                    Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = new Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper();
                    int pdwCookie = 0;
                    this.m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
                    sinkHelper.m_dwCookie = pdwCookie;
                    sinkHelper.m_BeforeUpdateDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((this.m_aEventSinkHelpers != null))
                    {
                        int count = this.m_aEventSinkHelpers.Count;
                        for (int index = 0; (index < count); index = (index + 1))
                        {
                            Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper sinkHelper = ((Microsoft.Office.Interop.Outlook.OlkTextBoxEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                            if (((sinkHelper.m_BeforeUpdateDelegate != null) 
                                        && sinkHelper.m_BeforeUpdateDelegate.Equals(value)))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(index);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((count > 1))
                                {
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
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        // Constructor
        public OlkTextBoxEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException when container does not implement
            // IConnectionPointContainer. A null container passes the cast and only fails when Init
            // first calls FindConnectionPoint. No connection point is looked up here, so nothing
            // is advised until a handler is added.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        public void Dispose()
        {
            // GetMethod finds the non-public instance Finalize declared on object, and Invoke
            // calls it with this provider as the target.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            // Stops the garbage collector from later finalizing this instance a second time.
            System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Receives info-bar callbacks from a COM event source through the OlkInfoBarEvents interface
    /// and passes each one to its matching delegate field. ClassInterfaceType.None stops a class
    /// interface from being generated, so COM reaches the object only through the interface it
    /// implements. FHidden marks the type as hidden in the type library.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OlkInfoBarEvents_SinkHelper : Microsoft.Office.Interop.Outlook.OlkInfoBarEvents
    {
        /// <summary>
        /// The delegate fields are public so the code that creates a helper can set the one it
        /// needs directly. Each field is null until assigned, and a null field makes its callback
        /// do nothing.
        /// </summary>
        public Microsoft.Office.Interop.Outlook.OlkInfoBarEvents_ClickEventHandler m_ClickDelegate;
        
        public Microsoft.Office.Interop.Outlook.OlkInfoBarEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        
        public Microsoft.Office.Interop.Outlook.OlkInfoBarEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        public Microsoft.Office.Interop.Outlook.OlkInfoBarEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public Microsoft.Office.Interop.Outlook.OlkInfoBarEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        /// <summary>
        /// Holds the cookie returned by Advise for this helper's connection. It is 0 until set and
        /// is what Unadvise later needs.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called by the event source. When no Click delegate is set the call returns without
        /// effect, so a helper made for one event ignores the others.
        /// </summary>
        public void Click()
        {
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Same pattern as Click, for the double-click callback.
        /// </summary>
        public void DoubleClick()
        {
            if ((this.m_DoubleClickDelegate != null))
            {
                this.m_DoubleClickDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Forwards the button, the shift state and the two float values unchanged and in the order
        /// received.
        /// </summary>
        public void MouseDown(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3)
        {
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(param0, param1, param2, param3);
                return;
            }
        }
        
        /// <summary>
        /// Same forwarding as MouseDown, using the MouseMove delegate.
        /// </summary>
        public void MouseMove(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3)
        {
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(param0, param1, param2, param3);
                return;
            }
        }
        
        /// <summary>
        /// Same forwarding as MouseDown, using the MouseUp delegate.
        /// </summary>
        public void MouseUp(Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3)
        {
            if ((this.m_MouseUpDelegate != null))
            {
                this.m_MouseUpDelegate(param0, param1, param2, param3);
                return;
            }
        }
        
        // Constructor
        internal OlkInfoBarEvents_SinkHelper()
        {
            // The constructor is internal, so only this assembly can create helpers. Every
            // delegate field and the cookie start empty until the creating code sets them.
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
            this.m_DoubleClickDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
        }
    }
}
