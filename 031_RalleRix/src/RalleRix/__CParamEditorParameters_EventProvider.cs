/*
 * Exposes twenty-one .NET events over a single COM connection point, so each subscription becomes
 * its own COM advise and each unsubscription becomes an unadvise. Every add accessor takes a lock
 * on the provider and, through Init, finds the connection point on the container given to the
 * constructor if it is not already held. It then creates a sink helper, advises it, stores the
 * returned cookie and the handler in that helper, and appends the helper to a list that all events
 * share. Each remove accessor unadvises the first helper whose field for that event equals the
 * handler, and releases the connection point once the list would be empty. Dispose passes both
 * fields to EventProviderSinks.Release.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace RalleRix {
	internal sealed partial class __CParamEditorParameters_EventProvider : __CParamEditorParameters_Event, System.IDisposable {
		// for connection point
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per successful add, across all twenty-one events together, in the
		/// order they were added. It is null until the first add and goes back to null when the
		/// last helper is removed, so every remove accessor checks it before scanning.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// This is the lazily created connection point that every add advises on and every remove
		/// unadvises from. Being null is the signal to call Init, so it and m_aEventSinkHelpers are
		/// always set together and cleared together.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		// Call Init if the connection point needs to be created.
		private void Init()  {
			// Init runs only from an add accessor that found m_ConnectionPoint null, and always
			// while that accessor holds the lock on this provider.
			IConnectionPoint pCP = null;
 			// get the connection point
            Guid gEvents = new Guid(0x018EABC3, 0xF49A, 0x4966, 0xab, 0x11, 0xc4, 0xab, 0x88, 0xc8, 0xfc, 0x1e);
            // Asks the container for the connection point that matches the event interface GUID. A
            // failing HRESULT surfaces as an exception through interop, which leaves
            // m_ConnectionPoint null, so the next add tries again.
            m_ConnectionPointContainer.FindConnectionPoint(ref gEvents, out pCP);
			// The list is created only after the lookup has succeeded, so a failed lookup never
			// leaves the list set while the connection point is null.
			m_ConnectionPoint = pCP;

			// create the collection of sinks
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each handler added here gets its own sink helper and its own advise cookie, even when
		/// the same delegate is added twice. Adding a delegate twice therefore creates two COM
		/// subscriptions, and each removal undoes one of them.
		/// </summary>
		public event __CParamEditorParameters_AfterSaveAllEventHandler AfterSaveAll {
			add {
				// Locks on the provider instance itself, so adds and removes on every event here
				// are serialized against one another and against the shared list and connection
				// point.
				Monitor.Enter(this);
				try {
					// The first add on any event, or the first add after the last remove released
					// everything, creates the connection point and a fresh list.
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Advise runs before the helper is stored anywhere. If it throws, the finally
					// still releases the lock and the list stays as it was.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					// The cookie is the only key Unadvise accepts later, so it must be saved on
					// the helper that the remove path will find.
					pSinkHelper.m_dwCookie = nCookie;
					// Only this event's delegate field is set on the helper, and the remove
					// accessor matches on that field alone.
					pSinkHelper.m_AfterSaveAllDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					// Runs on every path, including exceptions from Init or Advise, so the lock is
					// never held after the accessor returns.
					Monitor.Exit(this);
				}
			}   // add
			// Removes at most one subscription per call: the earliest-added helper whose
			// AfterSaveAll delegate equals the handler. Removing a handler that was never added,
			// or removing before any add, does nothing.
			remove  {
				Monitor.Enter(this);
				try {
					// A null list means nothing is subscribed, either because no add has happened
					// yet or because everything was released. The call then does nothing.
					if (m_aEventSinkHelpers != null) {
						// The count is captured before any removal. This is why the later check
						// for 1 means the list has just become empty.
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 // Helpers for all events sit in the same list, so this scan also
							 // passes helpers that belong to other events.
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The null check skips helpers that were created for other events,
							// because their AfterSaveAll field was never set. Delegate Equals
							// compares target and method, so an equal but separately created
							// delegate also matches.
							if (pSinkHelper.m_AfterSaveAllDelegate != null && pSinkHelper.m_AfterSaveAllDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Example: with three helpers, nCount is 3, and removing one
								// leaves two, so the connection point is kept. With one helper,
								// nCount is 1, and removing it empties the list, so the COM
								// reference is released and both fields are cleared. The next add
								// on any event then calls Init again.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								// Stops after the first match. The loop bound was captured before
								// RemoveAt shrank the list, so the scan must not continue past
								// this point.
								break;
							}
						}

					}
				} finally {
					// Releases the lock even if Unadvise or ReleaseComObject throws.
					Monitor.Exit(this);
				}
			}   //remove
		}   //AfterSaveAll

		/// <summary>
		/// Follows the same pattern as AfterSaveAll: one helper and one cookie per added handler,
		/// all held in the shared list.
		/// </summary>
		public event __CParamEditorParameters_AfterParameterLoadEventHandler AfterParameterLoad {
			add {
				Monitor.Enter(this);
				try {
					// The connection point may already exist because a handler on a different
					// event is subscribed. In that case this add reuses it.
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie comes from the one shared connection point, so cookies for
					// different events never collide in the list.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_AfterParameterLoadDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					// An unsubscribe after the last helper of any event was removed finds the list
					// null and does nothing.
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Only helpers whose AfterParameterLoad field is set can match here.
							if (pSinkHelper.m_AfterParameterLoadDelegate != null && pSinkHelper.m_AfterParameterLoadDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Example: if one AfterParameterLoad handler and one
								// SavingParameter handler are subscribed, nCount is 2. Removing
								// either one keeps the connection point for the other.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //AfterParameterLoad

		/// <summary>
		/// Subscribing to AfterParameterSave adds a helper that carries only the AfterParameterSave
		/// delegate and its cookie.
		/// </summary>
		public event __CParamEditorParameters_AfterParameterSaveEventHandler AfterParameterSave {
			add {
				Monitor.Enter(this);
				try {
					// The list and the connection point are created together by Init, so once this
					// check passes the list is not null either.
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// On success the helper is registered with the COM source before it is added
					// to the list, so a failed Advise leaves no entry that could never be
					// unadvised.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_AfterParameterSaveDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Matches the first helper whose AfterParameterSave delegate equals
							// the handler. Later duplicates stay subscribed until they are removed
							// by further calls.
							if (pSinkHelper.m_AfterParameterSaveDelegate != null && pSinkHelper.m_AfterParameterSaveDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// The release is tied to the whole list becoming empty, not to
								// this event's own subscriptions running out.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //AfterParameterSave

		/// <summary>
		/// SavingParameter subscriptions share the list, the connection point and the lock with
		/// every other event on this provider.
		/// </summary>
		public event __CParamEditorParameters_SavingParameterEventHandler SavingParameter {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Each Advise on the shared connection point registers another sink object
					// with the COM source. The returned cookie identifies that registration.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_SavingParameterDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The cast in the line above assumes the list only ever holds sink
							// helpers, which is true because only the add accessors append to it.
							if (pSinkHelper.m_SavingParameterDelegate != null && pSinkHelper.m_SavingParameterDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Clearing both fields restores the state the provider had before
								// any add, which is the state that makes the next add call Init.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //SavingParameter

		/// <summary>
		/// Adding a handler to AfterParameterUpdated takes the same lazy-init, advise and record
		/// steps as every other event here.
		/// </summary>
		public event __CParamEditorParameters_AfterParameterUpdatedEventHandler AfterParameterUpdated {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Any exception from Advise propagates to the subscriber, and no helper is
					// recorded for it.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_AfterParameterUpdatedDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The comparison uses the AfterParameterUpdated field only, so the
							// same delegate object subscribed to another event is not touched.
							if (pSinkHelper.m_AfterParameterUpdatedDelegate != null && pSinkHelper.m_AfterParameterUpdatedDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Example: a single AfterParameterUpdated handler is the only
								// entry, nCount is 1, so its removal also drops the connection
								// point.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //AfterParameterUpdated

		/// <summary>
		/// BeforeSaveAll keeps one helper per subscription in the shared list, and each helper has
		/// its own cookie.
		/// </summary>
		public event __CParamEditorParameters_BeforeSaveAllEventHandler BeforeSaveAll {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie and the delegate are assigned only after Advise returns, on the
					// helper that is then added to the list.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_BeforeSaveAllDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The earliest-added matching helper is removed first, because the
							// scan runs from index 0 upward.
							if (pSinkHelper.m_BeforeSaveAllDelegate != null && pSinkHelper.m_BeforeSaveAllDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// When other helpers remain, only this subscription's cookie is
								// unadvised and the shared connection point stays in use.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //BeforeSaveAll

		/// <summary>
		/// BeforeParameterDisplay subscriptions are tracked in the same list as every other event,
		/// so the list count mixes all events.
		/// </summary>
		public event __CParamEditorParameters_BeforeParameterDisplayEventHandler BeforeParameterDisplay {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Advise on the shared connection point yields this subscription's cookie.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_BeforeParameterDisplayDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Helpers without a BeforeParameterDisplay delegate are skipped by the
							// null check before Equals is called.
							if (pSinkHelper.m_BeforeParameterDisplayDelegate != null && pSinkHelper.m_BeforeParameterDisplayDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Reaching a count of 1 here means no other event still has a
								// subscription, so the release affects nothing that is still live.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //BeforeParameterDisplay

		/// <summary>
		/// RequestCustomEdit follows the same per-handler helper scheme: Advise, record the cookie,
		/// record the delegate, append to the list.
		/// </summary>
		public event __CParamEditorParameters_RequestCustomEditEventHandler RequestCustomEdit {
			add {
				Monitor.Enter(this);
				try {
					// Init is skipped whenever any event already holds a subscription, because all
					// events share m_ConnectionPoint.
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestCustomEditDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Only the first RequestCustomEdit helper with an equal delegate is
							// unadvised and removed on this call.
							if (pSinkHelper.m_RequestCustomEditDelegate != null && pSinkHelper.m_RequestCustomEditDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Emptying the list here releases the connection point that all
								// events share.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestCustomEdit

		/// <summary>
		/// RequestCustomDisplayValue adds one COM subscription per handler through its own helper.
		/// </summary>
		public event __CParamEditorParameters_RequestCustomDisplayValueEventHandler RequestCustomDisplayValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// If Init has just created the list and Advise then throws, the list stays
					// empty with the connection point held, and a later add reuses both.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestCustomDisplayValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The match uses delegate equality, so the caller must pass a delegate
							// equal to the one that was added.
							if (pSinkHelper.m_RequestCustomDisplayValueDelegate != null && pSinkHelper.m_RequestCustomDisplayValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// A count of 1 before removal means the list is empty now, so the
								// release and reset happen.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestCustomDisplayValue

		/// <summary>
		/// LoadVirtualParameterValue subscriptions use the same lock, list and connection point as
		/// the other twenty events.
		/// </summary>
		public event __CParamEditorParameters_LoadVirtualParameterValueEventHandler LoadVirtualParameterValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie returned here is what this event's remove accessor later passes
					// to Unadvise.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_LoadVirtualParameterValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The scan uses the count captured before removal, and the break right
							// after RemoveAt keeps it from reading past the shortened list.
							if (pSinkHelper.m_LoadVirtualParameterValueDelegate != null && pSinkHelper.m_LoadVirtualParameterValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Releasing on the last removal means a later add looks the
								// connection point up again from the saved container.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //LoadVirtualParameterValue

		/// <summary>
		/// Each SaveVirtualParameterValue handler gets a distinct helper, so the same handler added
		/// twice is advised twice.
		/// </summary>
		public event __CParamEditorParameters_SaveVirtualParameterValueEventHandler SaveVirtualParameterValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Advise runs inside the lock, so a concurrent remove cannot see this helper
					// before its cookie is set.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_SaveVirtualParameterValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Helpers are removed one per call, starting from the earliest-added
							// match.
							if (pSinkHelper.m_SaveVirtualParameterValueDelegate != null && pSinkHelper.m_SaveVirtualParameterValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Example: if two SaveVirtualParameterValue handlers are
								// subscribed and nothing else, the first removal sees nCount 2 and
								// keeps the connection point. The second sees nCount 1 and
								// releases it.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //SaveVirtualParameterValue

		/// <summary>
		/// RequestValueList handlers are advised one helper at a time on the shared connection
		/// point.
		/// </summary>
		public event __CParamEditorParameters_RequestValueListEventHandler RequestValueList {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// A successful Advise is followed right away by recording the cookie, so every
					// listed helper can be unadvised.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestValueListDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Matching by this event's field means helpers added for other events
							// never satisfy the test.
							if (pSinkHelper.m_RequestValueListDelegate != null && pSinkHelper.m_RequestValueListDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// The release happens only when this removal empties the list that
								// all events share.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestValueList

		/// <summary>
		/// RequestFileInfo subscriptions are recorded the same way: lazy Init, Advise, cookie,
		/// delegate, then append.
		/// </summary>
		public event __CParamEditorParameters_RequestFileInfoEventHandler RequestFileInfo {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie from Advise is saved on the helper that represents this one
					// subscription.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestFileInfoDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// This removes at most one RequestFileInfo subscription per call.
							if (pSinkHelper.m_RequestFileInfoDelegate != null && pSinkHelper.m_RequestFileInfoDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Clearing the fields after the release keeps them consistent with
								// the null test that the add accessors rely on.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestFileInfo

		/// <summary>
		/// RequestDefaultValue handlers each create their own advised helper in the shared list.
		/// </summary>
		public event __CParamEditorParameters_RequestDefaultValueEventHandler RequestDefaultValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Advise attaches the new helper to the connection point, and the cookie it
					// returns is kept for Unadvise.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestDefaultValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The null check comes first so that helpers from other events are
							// skipped without calling Equals.
							if (pSinkHelper.m_RequestDefaultValueDelegate != null && pSinkHelper.m_RequestDefaultValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Example: nCount 1 means this helper was the only subscription of
								// any kind, so the connection point is released.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestDefaultValue

		/// <summary>
		/// RequestIsDatabaseSetting follows the shared add and remove scheme used by every event in
		/// this provider.
		/// </summary>
		public event __CParamEditorParameters_RequestIsDatabaseSettingEventHandler RequestIsDatabaseSetting {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The connection point used here is whichever one Init stored, whether this
					// add created it or an earlier add did.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestIsDatabaseSettingDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Only the RequestIsDatabaseSetting field is compared, so other
							// events' helpers are passed over.
							if (pSinkHelper.m_RequestIsDatabaseSettingDelegate != null && pSinkHelper.m_RequestIsDatabaseSettingDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// The connection point is kept while any helper for any event
								// remains in the list.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestIsDatabaseSetting

		/// <summary>
		/// ReadValue subscriptions each get one helper, one Advise and one cookie.
		/// </summary>
		public event __CParamEditorParameters_ReadValueEventHandler ReadValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Once this returns, the COM source holds a reference to the new helper
					// through the advise.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_ReadValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// The first helper with an equal ReadValue delegate is the one
							// unadvised.
							if (pSinkHelper.m_ReadValueDelegate != null && pSinkHelper.m_ReadValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// Releasing only when the list empties keeps the connection point
								// available to every other subscribed event.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //ReadValue

		/// <summary>
		/// WriteValue handlers are added through the same locked, lazily initialized path.
		/// </summary>
		public event __CParamEditorParameters_WriteValueEventHandler WriteValue {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie from this Advise is the one the matching remove will pass to
					// Unadvise.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_WriteValueDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Removal is keyed on the WriteValue field together with delegate
							// equality, and the scan stops at the first hit.
							if (pSinkHelper.m_WriteValueDelegate != null && pSinkHelper.m_WriteValueDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// After this release, m_aEventSinkHelpers is null, and further
								// removes return without scanning.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //WriteValue

		/// <summary>
		/// RequestAvailableDisconnected subscriptions share the single connection point and the
		/// helper list with every other event.
		/// </summary>
		public event __CParamEditorParameters_RequestAvailableDisconnectedEventHandler RequestAvailableDisconnected {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The advise happens before the helper enters the list, which keeps listed
					// helpers limited to those with a valid cookie.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestAvailableDisconnectedDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Only helpers carrying a RequestAvailableDisconnected delegate take
							// part in the comparison.
							if (pSinkHelper.m_RequestAvailableDisconnectedDelegate != null && pSinkHelper.m_RequestAvailableDisconnectedDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// An empty list after this removal triggers the release and the
								// reset of both fields.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestAvailableDisconnected

		/// <summary>
		/// Each RequestIcon handler becomes a separate advised helper.
		/// </summary>
		public event __CParamEditorParameters_RequestIconEventHandler RequestIcon {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// This Advise uses the shared connection point, creating it through Init first
					// if no subscription existed.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_RequestIconDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// This is the same first-match removal as for the other events, based
							// on the RequestIcon field.
							if (pSinkHelper.m_RequestIconDelegate != null && pSinkHelper.m_RequestIconDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// The connection point is released only when this was the last
								// helper of any event.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //RequestIcon

		/// <summary>
		/// BeforeShowParamEditor handlers are subscribed with the same helper, cookie and
		/// shared-list steps.
		/// </summary>
		public event __CParamEditorParameters_BeforeShowParamEditorEventHandler BeforeShowParamEditor {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// The cookie returned here pairs this helper with its registration on the
					// connection point.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_BeforeShowParamEditorDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Unsubscribing removes the earliest-added helper whose
							// BeforeShowParamEditor delegate equals the handler.
							if (pSinkHelper.m_BeforeShowParamEditorDelegate != null && pSinkHelper.m_BeforeShowParamEditorDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// A count of 1 before removal means no subscriptions remain, so
								// the COM reference is released.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //BeforeShowParamEditor

		/// <summary>
		/// BeforeRecalcLayout handlers are added through the same locked path, with one helper per
		/// handler.
		/// </summary>
		public event __CParamEditorParameters_BeforeRecalcLayoutEventHandler BeforeRecalcLayout {
			add {
				Monitor.Enter(this);
				try {
					if (m_ConnectionPoint == null) {
						Init();
					}

					// create the delegate helper
					__CParamEditorParameters_SinkHelper pSinkHelper = new __CParamEditorParameters_SinkHelper();

					// advise
					Int32 nCookie = 0;
					// Advise registers the helper, and its cookie is stored on the next line for a
					// later Unadvise.
					m_ConnectionPoint.Advise(pSinkHelper, out nCookie);
					pSinkHelper.m_dwCookie = nCookie;
					pSinkHelper.m_BeforeRecalcLayoutDelegate = value;

					// add the delegate to the list
					m_aEventSinkHelpers.Add(pSinkHelper);
				} finally {
					Monitor.Exit(this);
				}
			}   // add
			remove  {
				Monitor.Enter(this);
				try {
					if (m_aEventSinkHelpers != null) {
						Int32 nCount = m_aEventSinkHelpers.Count;
						for (int i=0; i < nCount; i++) {
							 __CParamEditorParameters_SinkHelper pSinkHelper = (__CParamEditorParameters_SinkHelper)m_aEventSinkHelpers[i];
							// Only the BeforeRecalcLayout field is matched, and at most one helper
							// is removed per call.
							if (pSinkHelper.m_BeforeRecalcLayoutDelegate != null && pSinkHelper.m_BeforeRecalcLayoutDelegate.Equals(value) == true) {
								// remove the sinkhelpers
								m_aEventSinkHelpers.RemoveAt(i);

								// unadvise
								m_ConnectionPoint.Unadvise(pSinkHelper.m_dwCookie);

								// As with every event, emptying the shared list releases the
								// connection point and clears both fields, so a later add starts
								// again from Init.
								if (nCount == 1) {
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
						}

					}
				} finally {
					Monitor.Exit(this);
				}
			}   //remove
		}   //BeforeRecalcLayout

		//
		// Constructor
		//
		public __CParamEditorParameters_EventProvider(object parent) {
			// Save off the connection point container.
			m_ConnectionPointContainer = (IConnectionPointContainer)parent;
		}   // __CParamEditorParameters_EventProvider

		//
		// implement IDispose to clean up the event stuff
		//
		public void Dispose() {
			// Passes the provider together with both shared fields by reference to
			// EventProviderSinks.Release. Unlike the accessors, this call does not take the
			// provider lock.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			// Stops the garbage collector from running a finalizer for this object once Dispose
			// has run.
			System.GC.SuppressFinalize(this);
		}   // Dispose
	}  // class __CParamEditorParameters_EventProvider
}   // namespace RalleRix
