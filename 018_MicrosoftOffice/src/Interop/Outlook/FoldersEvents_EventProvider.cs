using System;
using System.Collections;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Interop.Outlook {

    #region FoldersEvents_EventProvider class

    internal sealed partial class FoldersEvents_EventProvider : FoldersEvents_Event, System.IDisposable {

        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called lazily from the first add, and again after the last remove has reset the
        /// connection point and the list to null, so they are always created and released together.
        /// </summary>
        private void Init() {
            IConnectionPoint connectionPoint;
            // IID of the source interface; FindConnectionPoint looks up the connection point that
            // raises the folder events.
            Guid guid = new Guid(0x00063076, 0, 0, 0xC0, 0, 0, 0, 0, 0, 0, 0x46);
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Only the container is captured here; no connection point is looked up until a handler is
        /// added, so a provider that never gets handlers never advises.
        /// </summary>
        public FoldersEvents_EventProvider(object obj) {
            this.m_ConnectionPointContainer = (IConnectionPointContainer)obj;
        }

        public event FoldersEvents_FolderAddEventHandler FolderAdd {
            add {
                // All three events share one connection point and one helper list, so every add
                // and remove locks the same object.
                lock (this) {
                    if (this.m_ConnectionPoint == null) {
                        Init();
                    }

                    // Register the user's event handler.
                    // Create a helper object to register these event(s) with Outlook
                    FoldersEvents_SinkHelper aSinkHelper = new FoldersEvents_SinkHelper();
                    int cookie = 0;
                    // Each handler gets its own sink and its own Advise, so the cookie identifies
                    // exactly one handler. Adding the same delegate twice makes two sinks, and
                    // each remove drops one of them.
                    this.m_ConnectionPoint.Advise(aSinkHelper, out cookie);
                    aSinkHelper.m_dwCookie = cookie;
                    // A sink carries only this one delegate; its other event methods find null and
                    // do nothing.
                    aSinkHelper.m_FolderAddDelegate = value;
                    m_aEventSinkHelpers.Add(aSinkHelper);
                }
            }
            remove {
                lock (this) {
                    // The list is null before the first add and after the last remove, so removing
                    // then is a no-op.
                    if (this.m_aEventSinkHelpers != null) {

                        // Look for the helper object with the matching delegate
                        // registered number of items in the list
                        int nEventSinkHelpers = this.m_aEventSinkHelpers.Count;
                        // The count is read before RemoveAt, so it still includes the removed
                        // item. With one helper, nEventSinkHelpers is 1 and the list is now empty.
                        for (int i = 0; i < nEventSinkHelpers; i++) {
                            FoldersEvents_SinkHelper aSinkHelper = (FoldersEvents_SinkHelper)m_aEventSinkHelpers[i];
                            // Delegate equality matches on target and method, so an equal but
                            // separately created delegate removes the handler. Sinks for the other
                            // two events hold null here and are skipped.
                            if (aSinkHelper.m_FolderAddDelegate != null && (aSinkHelper.m_FolderAddDelegate.Equals(value))) {

                                // Remove the helper object from the list
                                m_aEventSinkHelpers.RemoveAt(i);

                                // Unregister the user's event handler
                                this.m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);

                                // If this is the last item in the list
                                // clean up our last reference to the ConnectionPoint.
                                if (1 == nEventSinkHelpers) {
                                    // The list is now empty, so the connection point is released.
                                    // The next add will call Init again.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Required: after RemoveAt the indices have shifted and the count
                                // is stale, so continuing the loop could read past the end. Only
                                // the first match is removed.
                                break;
                            }
                        }
                    }
                }
            }
        }

        public event FoldersEvents_FolderChangeEventHandler FolderChange {
            add {
                lock (this) {
                    if (this.m_ConnectionPoint == null) {
                        Init();
                    }

                    // Register the user's event handler.
                    // Create a helper object to register these event(s) with Outlook
                    FoldersEvents_SinkHelper aSinkHelper = new FoldersEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(aSinkHelper, out cookie);
                    aSinkHelper.m_dwCookie = cookie;
                    // Same pattern as FolderAdd: one sink and one cookie for each handler.
                    aSinkHelper.m_FolderChangeDelegate = value;
                    m_aEventSinkHelpers.Add(aSinkHelper);
                }
            }
            remove {
                lock (this) {
                    if (this.m_aEventSinkHelpers != null) {

                        // Look for the helper object with the matching delegate
                        // registered number of items in the list
                        int nEventSinkHelpers = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < nEventSinkHelpers; i++) {
                            FoldersEvents_SinkHelper aSinkHelper = (FoldersEvents_SinkHelper)m_aEventSinkHelpers[i];
                            // Only sinks created by FolderChange hold this delegate.
                            if (aSinkHelper.m_FolderChangeDelegate != null && (aSinkHelper.m_FolderChangeDelegate.Equals(value))) {

                                // Remove the helper object from the list
                                m_aEventSinkHelpers.RemoveAt(i);

                                // Unregister the user's event handler
                                this.m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);

                                // If this is the last item in the list
                                // clean up our last reference to the ConnectionPoint.
                                if (1 == nEventSinkHelpers) {
                                    // Released only when this was the last helper of any of the
                                    // three events.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        public event FoldersEvents_FolderRemoveEventHandler FolderRemove {
            add {
                lock (this) {
                    if (this.m_ConnectionPoint == null) {
                        Init();
                    }

                    // Register the user's event handler.
                    // Create a helper object to register these event(s) with Outlook
                    FoldersEvents_SinkHelper aSinkHelper = new FoldersEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(aSinkHelper, out cookie);
                    aSinkHelper.m_dwCookie = cookie;
                    // Same pattern as FolderAdd: one sink and one cookie for each handler.
                    aSinkHelper.m_FolderRemoveDelegate = value;
                    m_aEventSinkHelpers.Add(aSinkHelper);
                }
            }
            remove {
                lock (this) {
                    if (this.m_aEventSinkHelpers != null) {

                        // Look for the helper object with the matching delegate
                        // registered number of items in the list
                        int nEventSinkHelpers = this.m_aEventSinkHelpers.Count;
                        for (int i = 0; i < nEventSinkHelpers; i++) {
                            FoldersEvents_SinkHelper aSinkHelper = (FoldersEvents_SinkHelper)m_aEventSinkHelpers[i];
                            // Only sinks created by FolderRemove hold this delegate.
                            if (aSinkHelper.m_FolderRemoveDelegate != null && (aSinkHelper.m_FolderRemoveDelegate.Equals(value))) {

                                // Remove the helper object from the list
                                m_aEventSinkHelpers.RemoveAt(i);

                                // Unregister the user's event handler
                                this.m_ConnectionPoint.Unadvise(aSinkHelper.m_dwCookie);

                                // If this is the last item in the list
                                // clean up our last reference to the ConnectionPoint.
                                if (1 == nEventSinkHelpers) {
                                    // Released only when this was the last helper of any of the
                                    // three events.
                                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        public void Dispose() {
            Finalize();
            // Called after the cleanup has run, so the finalizer does not run it a second time.
            System.GC.SuppressFinalize(this);
        }
    }

    #endregion
}
