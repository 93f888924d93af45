/*
 * Lets .NET code attach delegates to the outgoing event interface of a COM host object through
 * that object's IConnectionPointContainer. The constructor only stores the container. The first
 * add of any event calls Init, which finds the connection point and creates one helper list that
 * all events share. Each add advises a new ItemEvents_10_SinkHelper and records its cookie and
 * single delegate; each remove unadvises the first helper holding an equal delegate. When the last
 * helper of any event is removed, the connection point is released, so the next add starts again
 * through Init.
 */
namespace Microsoft.Office.Interop.Outlook
{
    using Microsoft.Win32;
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// ItemEvents_10_Event provider
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    internal sealed partial class ItemEvents_10_EventProvider : Microsoft.Office.Interop.Outlook.ItemEvents_10_Event, System.IDisposable
    {
        /// <summary>
        /// Host object cast to a connection point container in the constructor. Init is the only
        /// code that reads it, so the constructor must have run before any add accessor can
        /// succeed.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Advised helpers for all events together, in the order they were added. It is null before
        /// the first add and again after the last remove, and remove accessors test for that. Add
        /// accessors can use it directly because Init creates it whenever the connection point was
        /// null.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point returned by Init; null means no helper of any event is advised. Add
        /// accessors call Init when it is null, and the remove that empties the list releases it
        /// and sets it back to null.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Finds the connection point for the fixed event interface ID and starts an empty helper
        /// list. Only add accessors call it, while holding the instance lock and only when
        /// m_ConnectionPoint is null. FindConnectionPoint reports failure as an exception, so in
        /// that case neither field is assigned, the calling add advises nothing, and the next add
        /// tries Init again.
        /// </summary>
        private void Init()
        {
            // Receives the out result of FindConnectionPoint; the field is assigned only after
            // that call returns.
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            // Sixteen bytes in the layout the Guid(byte[]) constructor reads; they form the
            // interface ID of the event interface requested from the container.
            byte[] aGuid = new byte[] { 0x2B, 0x30, 0x06, 0, 0, 0, 0, 0, 0xC0, 0, 0, 0, 0, 0, 0, 0x46 };
            System.Guid tmpIID = new System.Guid(aGuid);
            // The interface ID is passed by ref to match the COM signature, which takes a pointer
            // to it.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = tmpConnectionPoint;
            // A new list is safe here because Init runs only while the connection point is null,
            // and the remove that nulls the connection point also nulls this list, so no advised
            // helper can be dropped by this assignment.
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Every Open add creates its own COM connection. Adding the same delegate twice advises
        /// two helpers with two cookies, and it takes two removes to unadvise both.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_OpenEventHandler Open
        {
            add
            {
                // All accessors of all events lock on this instance because they share the list
                // and the connection point; Init, Advise, Unadvise and list edits from different
                // threads are therefore serialized.
                lock(this)
                {
                    // First add of any event since construction or since the last full remove:
                    // look up the connection point and create the list before advising.
                    if (m_ConnectionPoint == null)
                        Init();
                    // A new helper for each subscription. Only its Open delegate is set below, so
                    // its fields for other events stay unset by this accessor.
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // Advise gives the helper to the COM source and returns the cookie for this
                    // connection. If Advise throws, the helper is never added to the list.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_OpenDelegate = value;
                    // Stored so the remove accessor can find the cookie again from the delegate.
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            // Removes at most one helper: the first in list order whose Open delegate equals
            // value. A delegate that was never added matches nothing, so the call has no effect.
            remove
            {
                lock(this)
                {
                    // A null list means no helper of any event is advised, either because nothing
                    // was added yet or because everything was removed.
                    if (m_aEventSinkHelpers != null)
                    {
                        // The count is read once before any removal. The loop breaks right after
                        // RemoveAt, so the stale count never indexes the shortened list.
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Delegate.Equals compares target and method, and the whole invocation
                            // list for combined delegates, so a new delegate built from the same
                            // method and target also matches.
                            if (helper.m_OpenDelegate != null && helper.m_OpenDelegate.Equals(value))
                            {
                                // The list entry is dropped first, then the COM source is told by
                                // cookie to stop calling this helper.
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // cnt is the size before removal, so 1 means the list is now empty
                                // across all events, not just Open. Example: with helpers [Open,
                                // Close], removing Close sees cnt 2 and keeps the connection
                                // point; removing Open afterwards sees cnt 1 and releases it.
                                if (cnt == 1)
                                {
                                    // ReleaseComObject lowers the runtime wrapper's reference
                                    // count for the connection point. The field is cleared next so
                                    // the released wrapper is not used again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // With both fields null the provider is back in its initial
                                    // state, and the next add of any event goes through Init.
                                    m_aEventSinkHelpers = null;
                                }
                                // Stop at the first match so any later equal delegates stay
                                // advised.
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// CustomAction shares the helper list and connection point with every other event, so its
        /// first add can be the one that calls Init even if other events had handlers earlier that
        /// were all removed.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_CustomActionEventHandler CustomAction
        {
            add
            {
                lock(this)
                {
                    // A null connection point here can also follow a remove that released it; Init
                    // then fetches a new one from the stored container.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    // Only the CustomAction field of this helper is filled in; the cookie stored
                    // just above is what remove passes to Unadvise.
                    tmpSinkHelper.m_CustomActionDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Helpers created by other events leave this field null and are
                            // skipped by the null check, so only CustomAction subscriptions can
                            // match.
                            if (helper.m_CustomActionDelegate != null && helper.m_CustomActionDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: if the list holds only this CustomAction helper, cnt is
                                // 1 and the connection point is released; if a Send helper is also
                                // advised, cnt is 2 and the connection point is kept for it.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// CustomPropertyChange follows the same protocol, with the helper's CustomPropertyChange
        /// field as the key that remove searches for.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_CustomPropertyChangeEventHandler CustomPropertyChange
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // The cookie arrives as an out parameter from COM and is copied into the
                    // helper, which is the only place it is kept for the later Unadvise.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_CustomPropertyChangeDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        // The index is never advanced past a removed slot, because the loop exits
                        // right after the single removal.
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            if (helper.m_CustomPropertyChangeDelegate != null && helper.m_CustomPropertyChangeDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    // Reached only when the removed helper was the last one in the
                                    // shared list.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Forward subscriptions are kept as one advised helper and cookie per add, and remove
        /// finds them again by delegate equality.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_ForwardEventHandler Forward
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // Advise runs under the instance lock, so a concurrent remove cannot release
                    // the connection point between the null check above and this call.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_ForwardDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Only the Forward field is compared, so a helper advised for another
                            // event that holds the same delegate instance is left alone.
                            if (helper.m_ForwardDelegate != null && helper.m_ForwardDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // When other helpers remain, the connection point stays in place
                                // because they are still advised through it.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Close handlers are advised one by one; two different delegates give two helpers with
        /// separate cookies in the shared list.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_CloseEventHandler Close
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    // The helper receives the Close delegate only after Advise has returned a
                    // cookie.
                    tmpSinkHelper.m_CloseDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // The list can hold helpers for any event; those are visited too and
                        // passed over because their Close field is null.
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            if (helper.m_CloseDelegate != null && helper.m_CloseDelegate.Equals(value))
                            {
                                // RemoveAt moves later entries down one place; nothing relies on
                                // their old indices because the loop ends at the break below.
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// PropertyChange handlers use the same shared connection point; each add costs one Advise
        /// call and each matching remove one Unadvise call.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_PropertyChangeEventHandler PropertyChange
        {
            add
            {
                lock(this)
                {
                    // The lookup and the list creation happen once for each run of adds between
                    // full clears; later adds reuse both.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_PropertyChangeDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Remove with a delegate not equal to any stored PropertyChange
                            // delegate leaves the list and the connection point unchanged.
                            if (helper.m_PropertyChangeDelegate != null && helper.m_PropertyChangeDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Nulling the list too makes later removes fall through at the
                                    // null-list check instead of searching an empty list.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Read subscriptions add and remove helpers in the shared list in the same way as every
        /// other event here.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_ReadEventHandler Read
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // After this call the COM source holds a reference to the helper object, so
                    // the helper can be called back even before it is added to the list below.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_ReadDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Matching is by equality, not by reference, so passing an equal but
                            // separately created delegate unsubscribes the first Read handler that
                            // compares equal.
                            if (helper.m_ReadDelegate != null && helper.m_ReadDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: helpers [Read, Read] from two adds of the same
                                // delegate; the first remove sees cnt 2 and keeps the connection
                                // point, the second sees cnt 1 and releases it.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Reply handlers are advised separately from every other handler, even when the same
        /// delegate is also attached to another event.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_ReplyEventHandler Reply
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // The instance lock is still held here, so no other accessor can see the
                    // helper list before this helper is appended.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_ReplyDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // The null test comes first, so Equals is only called on a helper that
                            // actually carries a Reply delegate.
                            if (helper.m_ReplyDelegate != null && helper.m_ReplyDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    // The wrapper is released only when the shared list has become
                                    // empty.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// ReplyAll subscriptions are tracked in the common list, so their count also decides when
        /// the connection point for all events is released.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_ReplyAllEventHandler ReplyAll
        {
            add
            {
                lock(this)
                {
                    // Init is skipped when any event already has an advised helper, because the
                    // connection point is then non-null.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_ReplyAllDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Searches from the front, so with duplicates the earliest added
                            // ReplyAll helper is removed first.
                            if (helper.m_ReplyAllDelegate != null && helper.m_ReplyAllDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // cnt counts helpers of every event; a ReplyAll remove does not
                                // release the connection point while helpers for other events
                                // remain.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Send uses the same lazily created connection point as the rest; its add accessor never
        /// looks up its own.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_SendEventHandler Send
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // One Advise per add: for n adds of Send there are n advised helpers and n
                    // distinct cookies.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_SendDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Only helpers whose Send field is set are considered, regardless of
                            // their position in the shared list.
                            if (helper.m_SendDelegate != null && helper.m_SendDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // After this the provider keeps only the container from the
                                    // constructor, which Init uses on the next add.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Write handlers are advised and unadvised under the same instance lock as every other
        /// event.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_WriteEventHandler Write
        {
            add
            {
                lock(this)
                {
                    // Checking the connection point rather than the list is sufficient, because
                    // Init assigns both and the final remove clears both.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_WriteDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // An empty list cannot occur here: the remove that empties it also sets it
                        // to null, which the check above catches.
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            if (helper.m_WriteDelegate != null && helper.m_WriteDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: helpers [Write, BeforeRead, Write]; removing the first
                                // Write sees cnt 3, removes index 0 and keeps the connection
                                // point.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeCheckNames handlers follow the same pattern: create, advise, record cookie and
        /// delegate, then append to the shared list.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeCheckNamesEventHandler BeforeCheckNames
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // The cookie comes from this connection point and is only valid for it, which
                    // is why every helper in one list was advised through the same connection
                    // point.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeCheckNamesDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // A helper whose BeforeCheckNames field is null, such as one created
                            // by another event, never matches, even when value is null.
                            if (helper.m_BeforeCheckNamesDelegate != null && helper.m_BeforeCheckNamesDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Both fields are cleared together so the two stay consistent
                                    // for the add and remove checks.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// AttachmentAdd subscriptions each get a separate helper; delegates of this event are
        /// never combined into one helper.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_AttachmentAddEventHandler AttachmentAdd
        {
            add
            {
                lock(this)
                {
                    // Any earlier AttachmentAdd or other add leaves the connection point non-null,
                    // so Init runs only for the first add since the last full remove.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_AttachmentAddDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // The first helper whose AttachmentAdd delegate compares equal is the
                            // one unadvised; helpers after it are not examined.
                            if (helper.m_AttachmentAddDelegate != null && helper.m_AttachmentAddDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: cnt 1 with this AttachmentAdd helper means nothing else
                                // is advised, so the connection point is released after Unadvise.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// AttachmentRead handlers share list and connection point with every other event on this
        /// provider.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_AttachmentReadEventHandler AttachmentRead
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // If Advise fails with an exception, the lock is released and the list keeps
                    // its previous contents, though Init may already have run.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_AttachmentReadDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // The ArrayList stores only sink helpers, all added by add accessors,
                            // so the cast above always receives that type.
                            if (helper.m_AttachmentReadDelegate != null && helper.m_AttachmentReadDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // The next add of any event recreates the list through Init.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAttachmentSave subscriptions are matched on remove by the helper's
        /// BeforeAttachmentSave field alone.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAttachmentSaveEventHandler BeforeAttachmentSave
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // The returned cookie is the only handle for undoing this Advise, and it lives
                    // solely in the helper.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAttachmentSaveDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // With no equal delegate in the list, the loop runs to cnt without
                            // removing anything.
                            if (helper.m_BeforeAttachmentSaveDelegate != null && helper.m_BeforeAttachmentSaveDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Compares against the count before removal: 1 means this was the
                                // last helper of any event.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeDelete handlers are advised per add and unadvised per matching remove, one helper
        /// at a time.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeDeleteEventHandler BeforeDelete
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeDeleteDelegate = value;
                    // The helper is added to the list last, after Advise has succeeded and both
                    // fields are set.
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // Read once, while the lock excludes other accessors that could change the
                        // list size.
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            if (helper.m_BeforeDeleteDelegate != null && helper.m_BeforeDeleteDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // The connection point is still valid at this point even when cnt
                                // is 1, because Unadvise has just used it.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// AttachmentRemove has the same add and remove protocol, keyed on the helper's
        /// AttachmentRemove field.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_AttachmentRemoveEventHandler AttachmentRemove
        {
            add
            {
                lock(this)
                {
                    // Needed before the first add and after any remove that emptied the shared
                    // list.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_AttachmentRemoveDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Helpers advised for other attachment events hold their delegates in
                            // other fields and do not match here.
                            if (helper.m_AttachmentRemoveDelegate != null && helper.m_AttachmentRemoveDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    // Only the last remove across all events releases the wrapper;
                                    // a single event running out of handlers does not.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAttachmentAdd subscriptions each create a separate COM connection on the shared
        /// connection point.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAttachmentAddEventHandler BeforeAttachmentAdd
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // Every helper in the list was advised through the current connection point,
                    // which stays the same from Init until the last remove.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAttachmentAddDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Delegate equality decides the match, so removing a handler requires
                            // an equal delegate, not just one of the same type.
                            if (helper.m_BeforeAttachmentAddDelegate != null && helper.m_BeforeAttachmentAddDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: helpers [BeforeAttachmentAdd, Unload]; removing
                                // BeforeAttachmentAdd gives cnt 2, so Unload stays advised and the
                                // connection point stays.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAttachmentPreview handlers are recorded in the shared list like those of every
        /// other event.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAttachmentPreviewEventHandler BeforeAttachmentPreview
        {
            add
            {
                lock(this)
                {
                    // The instance lock is held across Init and Advise, so two first adds on
                    // different threads cannot both run Init.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAttachmentPreviewDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Stops at the first helper whose BeforeAttachmentPreview delegate
                            // compares equal.
                            if (helper.m_BeforeAttachmentPreviewDelegate != null && helper.m_BeforeAttachmentPreviewDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // After the release, remove accessors find a null list and do
                                    // nothing until another add.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAttachmentRead subscriptions follow the same lifecycle: Init on first use, Advise
        /// per add, Unadvise per matching remove.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAttachmentReadEventHandler BeforeAttachmentRead
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // Advise is always called on the connection point that Init found, never on
                    // the container directly.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAttachmentReadDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Helpers created by other events carry a null value in this field and
                            // are skipped.
                            if (helper.m_BeforeAttachmentReadDelegate != null && helper.m_BeforeAttachmentReadDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: after one add and one remove of the same
                                // BeforeAttachmentRead delegate with nothing else advised, cnt is
                                // 1 and the provider returns to its initial state.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAttachmentWriteToTempFile subscriptions are each backed by their own advised
        /// helper and cookie.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAttachmentWriteToTempFileEventHandler BeforeAttachmentWriteToTempFile
        {
            add
            {
                lock(this)
                {
                    // Init runs when no helper of any event is currently advised.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAttachmentWriteToTempFileDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // A match requires the helper's BeforeAttachmentWriteToTempFile field
                            // to be set and equal to value.
                            if (helper.m_BeforeAttachmentWriteToTempFileDelegate != null && helper.m_BeforeAttachmentWriteToTempFileDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // The release happens only when this removal leaves the shared
                                // list empty.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Unload handlers are stored and removed in the same list as every other event's helpers.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_UnloadEventHandler Unload
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // The instance lock covers this COM call as well, so list state and the advise
                    // calls stay in step.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_UnloadDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // An Unload helper is found only by the delegate that was stored in it
                            // when it was added.
                            if (helper.m_UnloadDelegate != null && helper.m_UnloadDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    // Clearing the list reference after the release means no
                                    // emptied list is kept between active periods.
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeAutoSave subscriptions follow the shared pattern of one helper and one cookie per
        /// add.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeAutoSaveEventHandler BeforeAutoSave
        {
            add
            {
                lock(this)
                {
                    // The connection point may be non-null because of other events' handlers, in
                    // which case this add just advises another helper.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeAutoSaveDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // The helper at the first index whose BeforeAutoSave delegate compares
                            // equal is removed; later duplicates remain.
                            if (helper.m_BeforeAutoSaveDelegate != null && helper.m_BeforeAutoSaveDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: two BeforeAutoSave adds then one remove gives cnt 2, so
                                // one helper and the connection point stay.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// BeforeRead handlers share the lazily found connection point and helper list with all
        /// other events.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_BeforeReadEventHandler BeforeRead
        {
            add
            {
                lock(this)
                {
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    // Each add results in exactly one Advise, so the COM source calls one helper
                    // for each BeforeRead subscription.
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_BeforeReadDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // Only the BeforeRead field decides the match; the helper's other
                            // fields are not consulted.
                            if (helper.m_BeforeReadDelegate != null && helper.m_BeforeReadDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // If helpers for other events remain, they still need the
                                // connection point, so it is released only when cnt is 1.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// AfterWrite subscriptions use the same add and remove logic, keyed on the helper's
        /// AfterWrite field.
        /// </summary>
        public event Microsoft.Office.Interop.Outlook.ItemEvents_10_AfterWriteEventHandler AfterWrite
        {
            add
            {
                lock(this)
                {
                    // A first add of AfterWrite after all other handlers were removed runs Init
                    // again to get a new connection point.
                    if (m_ConnectionPoint == null)
                        Init();
                    Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper tmpSinkHelper = new Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper();
                    int dwCookie; m_ConnectionPoint.Advise(tmpSinkHelper, out dwCookie);
                    tmpSinkHelper.m_dwCookie = dwCookie;
                    tmpSinkHelper.m_AfterWriteDelegate = value;
                    m_aEventSinkHelpers.Add((object) tmpSinkHelper);
                }
            }
            remove
            {
                lock(this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int cnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; i < cnt; i++)
                        {
                            Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper helper = (Microsoft.Office.Interop.Outlook.ItemEvents_10_SinkHelper) m_aEventSinkHelpers[i];
                            // A delegate that compares equal to the stored AfterWrite delegate
                            // selects the helper whose cookie is unadvised.
                            if (helper.m_AfterWriteDelegate != null && helper.m_AfterWriteDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: helpers [AfterWrite] only; cnt 1, so after Unadvise the
                                // wrapper is released and both fields return to null.
                                if (cnt == 1)
                                {
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Stores the host as a connection point container and makes no COM call; the connection
        /// point is looked up only on the first add.
        /// </summary>
        public ItemEvents_10_EventProvider(System.Object hostobject)
        {
            // The cast throws InvalidCastException when the host object does not support
            // IConnectionPointContainer, so no provider is created for such an object.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) hostobject;
        }

        /// <summary>
        /// Runs this object's finalization logic on demand and then stops the garbage collector
        /// from running it again.
        /// </summary>
        public void Dispose()
        {
            // Reflection is used because object.Finalize is protected, hence the NonPublic flag;
            // MethodInfo.Invoke dispatches virtually, so an override on this instance is what
            // runs.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // With the finalization work already done by the call above, this prevents the
            // finalizer thread from running it a second time.
            GC.SuppressFinalize(this);
        }
    }
}
