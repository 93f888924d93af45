/*
 * Connects a COM object's connection-point events to .NET delegates for every event of the
 * `__CSectionEvents_Event` interface this class implements. Subscribing runs through an `add_`
 * method. It lazily gets one shared `IConnectionPoint` from the container, advises a new
 * `__CSectionEvents_SinkHelper` as a sink, and stores that helper in one shared list together with
 * its cookie and the single delegate it carries. Unsubscribing finds the first helper whose
 * delegate for that event equals the handler and unadvises it by cookie. When that helper was the
 * last one of any event, it also releases the connection point, so the next subscription starts
 * again through `Init`. Every `add_` and `remove_` method locks on the instance, and the explicit
 * event declarations at the end only forward to these methods.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Reflection;
using System.Security.Permissions;

namespace EvmeVio
{
	internal sealed partial class __CSectionEvents_EventProvider : __CSectionEvents_Event, IDisposable
	{
		/// <summary>
		/// The container given to the constructor, kept for the object's lifetime so that `Init`
		/// can ask it again for a connection point after a full teardown.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Every sink helper currently advised, for all events together rather than one list per
		/// event. It is null before the first add and again after the last remove empties it, and
		/// the remove methods read null as "nothing subscribed".
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// The one connection point on which all sink helpers are advised. Null means `Init` has
		/// not run yet, or the last helper was removed and the reference released; add methods use
		/// that null to trigger `Init`.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point for the event interface and creates an empty helper list.
		/// It is only called from add methods, while they hold the lock and only when
		/// `m_ConnectionPoint` is null.
		/// </summary>
		private void Init()
		{
			IConnectionPoint pCP = null;
			// Identifier of the outgoing event interface, built from its 16 raw bytes;
			// `FindConnectionPoint` matches against exactly this identifier.
			Guid riid = new Guid(new byte[]{114,3,198,195,243,100,135,76,166,166,151,138,219,136,220,104});
			// If the container does not offer this interface the call throws. Neither field has
			// been assigned yet, so the provider stays uninitialised and the next add simply tries
			// `Init` again.
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
			m_ConnectionPoint = pCP;
			// A fresh list replaces any earlier one. The connection point is only null when the
			// list is null as well, either at construction or after a remove tore both down.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Subscribes a `BeforeAdd` handler by advising a sink helper of its own. Each
		/// subscription, even of the same delegate twice, therefore gets a separate cookie and a
		/// separate list entry.
		/// </summary>
		public void add_BeforeAdd(__CSectionEvents_BeforeAddEventHandler handler)
		{
			// Locking on the instance makes the null check, `Init`, `Advise` and the list
			// insertion one step. Two threads cannot both run `Init`, and a concurrent remove
			// cannot release the connection point in between.
			lock(this)
			{
				// Lazy initialisation: the first subscription to any event, or the first one after
				// everything was removed, obtains the connection point here.
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				// `Advise` registers the helper as a sink with the COM source and returns the
				// cookie that `Unadvise` later needs. If it throws, nothing below runs and the
				// list is left unchanged.
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				// The cookie is stored on the helper because it is the only key the remove methods
				// have for unadvising this particular sink.
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeAddDelegate = handler;
				// The helper enters the shared list only after `Advise` has returned, so every
				// list entry is a registration with a cookie from the source.
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one `BeforeAdd` registration: it finds the first helper whose `BeforeAdd`
		/// delegate equals the handler, drops it from the list and unadvises it. A handler added
		/// twice needs two removes, and a handler never added is ignored.
		/// </summary>
		public void remove_BeforeAdd(__CSectionEvents_BeforeAddEventHandler handler)
		{
			lock(this)
			{
				// Nothing has been subscribed since construction or since the last teardown, so
				// there is no helper to find and no connection point to touch.
				if (m_aEventSinkHelpers == null)
					return;

				// The count covers helpers of all events and is taken before removal. The loop
				// bound stays usable because the loop breaks right after its single `RemoveAt`.
				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					// Helpers for other events have a null `BeforeAdd` delegate and are skipped.
					// Delegates compare equal when they have the same target and method, so a
					// separately created but equal delegate also matches.
					if (eventSinkHelper.m_BeforeAddDelegate != null && eventSinkHelper.m_BeforeAddDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						// `Unadvise` uses the cookie recorded in `add_BeforeAdd`, so the source
						// stops calling exactly this sink and no other.
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						// A count of 1 taken before `RemoveAt` means this was the only helper of
						// any event, so the list is now empty. For example, with a `BeforeAdd` and
						// a `Validate` handler (count 2), removing `BeforeAdd` keeps the
						// connection point; removing `Validate` afterwards (count 1) tears it
						// down.
						if (count <= 1)
						{
							// Releasing the runtime wrapper drops this provider's reference to the
							// connection point. Nulling both fields returns the object to its
							// initial state, so the next add runs `Init` again against the same
							// container.
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						// Only the first matching helper is removed, and stopping here also keeps
						// the loop from reading past the shortened list.
						break;
					}
				}
			}
		}

		/// <summary>
		/// Subscribes an `AfterAdd` handler exactly as `add_BeforeAdd` does; only the delegate
		/// field set on the new helper differs.
		/// </summary>
		public void add_AfterAdd(__CSectionEvents_AfterAddEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				// The returned cookie is the sole handle `remove_AfterAdd` has for undoing this
				// registration with the source.
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterAddDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Undoes one `AfterAdd` subscription. A handler that is not found, or a call made while
		/// nothing is subscribed, returns without any COM call.
		/// </summary>
		public void remove_AfterAdd(__CSectionEvents_AfterAddEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterAddDelegate != null && eventSinkHelper.m_AfterAddDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						// `count` still holds the size before `RemoveAt`, so 1 here means the list
						// just became empty across all events, not merely that no `AfterAdd`
						// handlers remain.
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeDelete` handler. The first add on a fresh or torn-down provider also
		/// creates the connection point and the helper list through `Init`.
		/// </summary>
		public void add_BeforeDelete(__CSectionEvents_BeforeDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeDeleteDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `BeforeDelete` registration equal to the handler. Helpers of other
		/// events are left alone and keep the connection point held.
		/// </summary>
		public void remove_BeforeDelete(__CSectionEvents_BeforeDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeDeleteDelegate != null && eventSinkHelper.m_BeforeDeleteDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeginDelete` handler on its own sink helper; repeated adds of one delegate
		/// produce repeated sinks and repeated list entries.
		/// </summary>
		public void add_BeginDelete(__CSectionEvents_BeginDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeginDeleteDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `BeginDelete` registration by delegate equality and unadvises it with its
		/// stored cookie.
		/// </summary>
		public void remove_BeginDelete(__CSectionEvents_BeginDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeginDeleteDelegate != null && eventSinkHelper.m_BeginDeleteDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						// A handler added twice is unadvised one cookie at a time, because the
						// loop stops after its first match.
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterDelete` handler. Holding the lock across `Init`, `Advise` and the append
		/// keeps the list and the connection point consistent with each other.
		/// </summary>
		public void add_AfterDelete(__CSectionEvents_AfterDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterDeleteDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `AfterDelete` registration; on the last helper overall it releases the
		/// connection point wrapper and nulls both fields.
		/// </summary>
		public void remove_AfterDelete(__CSectionEvents_AfterDeleteEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterDeleteDelegate != null && eventSinkHelper.m_AfterDeleteDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeSave` handler through a newly advised sink helper appended to the shared
		/// list.
		/// </summary>
		public void add_BeforeSave(__CSectionEvents_BeforeSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeSaveDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first helper whose `BeforeSave` delegate equals the handler.
		/// </summary>
		public void remove_BeforeSave(__CSectionEvents_BeforeSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeSaveDelegate != null && eventSinkHelper.m_BeforeSaveDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						// Example: helpers for `BeforeSave`, `ValueChanged` and `FetchProgress`
						// give count 3. Removing the `BeforeSave` one leaves two helpers advised
						// and keeps the connection point.
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeSaveNew` handler. An exception from `Init` or `Advise` reaches the caller
		/// and no list entry is added.
		/// </summary>
		public void add_BeforeSaveNew(__CSectionEvents_BeforeSaveNewEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeSaveNewDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `BeforeSaveNew` registration, or does nothing when the handler is not found.
		/// </summary>
		public void remove_BeforeSaveNew(__CSectionEvents_BeforeSaveNewEventHandler handler)
		{
			lock(this)
			{
				// Returning here also covers a remove called before any add, when the list has
				// never been created.
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeSaveNewDelegate != null && eventSinkHelper.m_BeforeSaveNewDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeginSave` handler on its own sink helper and cookie.
		/// </summary>
		public void add_BeginSave(__CSectionEvents_BeginSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeginSaveDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `BeginSave` helper whose delegate equals the handler and unadvises it.
		/// </summary>
		public void remove_BeginSave(__CSectionEvents_BeginSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeginSaveDelegate != null && eventSinkHelper.m_BeginSaveDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							// After this release the provider no longer holds a connection point;
							// a later add obtains one again from the container it still holds.
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `EndSave` handler through the same sequence as the other add methods: lock, lazy
		/// `Init`, `Advise`, record the cookie and delegate, append.
		/// </summary>
		public void add_EndSave(__CSectionEvents_EndSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_EndSaveDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `EndSave` registration. The scan is linear in the number of helpers for all
		/// events, not just `EndSave` ones.
		/// </summary>
		public void remove_EndSave(__CSectionEvents_EndSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_EndSaveDelegate != null && eventSinkHelper.m_EndSaveDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterSaveNew` handler via a dedicated sink helper.
		/// </summary>
		public void add_AfterSaveNew(__CSectionEvents_AfterSaveNewEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterSaveNewDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `AfterSaveNew` helper that matches the handler; if it was the last
		/// helper of any event, the connection point is released.
		/// </summary>
		public void remove_AfterSaveNew(__CSectionEvents_AfterSaveNewEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterSaveNewDelegate != null && eventSinkHelper.m_AfterSaveNewDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterSave` handler. The cookie recorded on the helper ties this list entry to
		/// its registration with the source.
		/// </summary>
		public void add_AfterSave(__CSectionEvents_AfterSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterSaveDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `AfterSave` registration by delegate equality.
		/// </summary>
		public void remove_AfterSave(__CSectionEvents_AfterSaveEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterSaveDelegate != null && eventSinkHelper.m_AfterSaveDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeCancel` handler under the instance lock shared by all add and remove
		/// methods.
		/// </summary>
		public void add_BeforeCancel(__CSectionEvents_BeforeCancelEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeCancelDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `BeforeCancel` registration. Helpers whose `BeforeCancel` delegate is null
		/// belong to other events and never match.
		/// </summary>
		public void remove_BeforeCancel(__CSectionEvents_BeforeCancelEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeCancelDelegate != null && eventSinkHelper.m_BeforeCancelDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterCancel` handler through a newly advised helper.
		/// </summary>
		public void add_AfterCancel(__CSectionEvents_AfterCancelEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterCancelDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first matching `AfterCancel` helper and unadvises its cookie.
		/// </summary>
		public void remove_AfterCancel(__CSectionEvents_AfterCancelEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterCancelDelegate != null && eventSinkHelper.m_AfterCancelDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `Validate` handler. Like every add method, it never merges into an existing
		/// helper, even one that already holds a `Validate` delegate.
		/// </summary>
		public void add_Validate(__CSectionEvents_ValidateEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_ValidateDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `Validate` registration, tearing down the connection point only when no
		/// helper of any event remains.
		/// </summary>
		public void remove_Validate(__CSectionEvents_ValidateEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_ValidateDelegate != null && eventSinkHelper.m_ValidateDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeOpenDataSet` handler on a fresh sink helper.
		/// </summary>
		public void add_BeforeOpenDataSet(__CSectionEvents_BeforeOpenDataSetEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeOpenDataSetDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `BeforeOpenDataSet` helper equal to the handler.
		/// </summary>
		public void remove_BeforeOpenDataSet(__CSectionEvents_BeforeOpenDataSetEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeOpenDataSetDelegate != null && eventSinkHelper.m_BeforeOpenDataSetDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterOpenDataSet` handler; `Init` runs here only if no connection point is
		/// currently held.
		/// </summary>
		public void add_AfterOpenDataSet(__CSectionEvents_AfterOpenDataSetEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterOpenDataSetDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `AfterOpenDataSet` registration.
		/// </summary>
		public void remove_AfterOpenDataSet(__CSectionEvents_AfterOpenDataSetEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterOpenDataSetDelegate != null && eventSinkHelper.m_AfterOpenDataSetDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `InitialFetchComplete` handler through its own advised helper.
		/// </summary>
		public void add_InitialFetchComplete(__CSectionEvents_InitialFetchCompleteEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_InitialFetchCompleteDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `InitialFetchComplete` registration and, if it was the last helper, releases
		/// the connection point.
		/// </summary>
		public void remove_InitialFetchComplete(__CSectionEvents_InitialFetchCompleteEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_InitialFetchCompleteDelegate != null && eventSinkHelper.m_InitialFetchCompleteDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `FetchProgress` handler; each call adds exactly one list entry and makes one
		/// `Advise` call.
		/// </summary>
		public void add_FetchProgress(__CSectionEvents_FetchProgressEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_FetchProgressDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `FetchProgress` helper whose delegate equals the handler.
		/// </summary>
		public void remove_FetchProgress(__CSectionEvents_FetchProgressEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_FetchProgressDelegate != null && eventSinkHelper.m_FetchProgressDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `FetchComplete` handler on a new sink helper.
		/// </summary>
		public void add_FetchComplete(__CSectionEvents_FetchCompleteEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_FetchCompleteDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `FetchComplete` registration by delegate equality.
		/// </summary>
		public void remove_FetchComplete(__CSectionEvents_FetchCompleteEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_FetchCompleteDelegate != null && eventSinkHelper.m_FetchCompleteDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterResyncOnConflict` handler on a new sink helper.
		/// </summary>
		public void add_AfterResyncOnConflict(__CSectionEvents_AfterResyncOnConflictEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterResyncOnConflictDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `AfterResyncOnConflict` registration.
		/// </summary>
		public void remove_AfterResyncOnConflict(__CSectionEvents_AfterResyncOnConflictEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterResyncOnConflictDelegate != null && eventSinkHelper.m_AfterResyncOnConflictDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterRollback` handler, creating the connection point first if none is held.
		/// </summary>
		public void add_AfterRollback(__CSectionEvents_AfterRollbackEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterRollbackDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `AfterRollback` helper matching the handler.
		/// </summary>
		public void remove_AfterRollback(__CSectionEvents_AfterRollbackEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterRollbackDelegate != null && eventSinkHelper.m_AfterRollbackDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `RecordLoaded` handler through its own advised helper.
		/// </summary>
		public void add_RecordLoaded(__CSectionEvents_RecordLoadedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_RecordLoadedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `RecordLoaded` registration; a second identical registration, if any, stays
		/// advised.
		/// </summary>
		public void remove_RecordLoaded(__CSectionEvents_RecordLoadedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_RecordLoadedDelegate != null && eventSinkHelper.m_RecordLoadedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `BeforeValueChanged` handler on a separate sink helper.
		/// </summary>
		public void add_BeforeValueChanged(__CSectionEvents_BeforeValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_BeforeValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `BeforeValueChanged` registration by delegate equality.
		/// </summary>
		public void remove_BeforeValueChanged(__CSectionEvents_BeforeValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_BeforeValueChangedDelegate != null && eventSinkHelper.m_BeforeValueChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `ValueChanged` handler; the helper and its cookie are recorded only after
		/// `Advise` returns.
		/// </summary>
		public void add_ValueChanged(__CSectionEvents_ValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_ValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `ValueChanged` helper equal to the handler and unadvises it.
		/// </summary>
		public void remove_ValueChanged(__CSectionEvents_ValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_ValueChangedDelegate != null && eventSinkHelper.m_ValueChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds an `AfterValueChanged` handler on a fresh sink helper.
		/// </summary>
		public void add_AfterValueChanged(__CSectionEvents_AfterValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_AfterValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `AfterValueChanged` registration; the connection point survives while any
		/// other helper remains.
		/// </summary>
		public void remove_AfterValueChanged(__CSectionEvents_AfterValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_AfterValueChangedDelegate != null && eventSinkHelper.m_AfterValueChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `RefreshValue` handler through its own advised helper.
		/// </summary>
		public void add_RefreshValue(__CSectionEvents_RefreshValueEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_RefreshValueDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `RefreshValue` helper whose delegate equals the handler.
		/// </summary>
		public void remove_RefreshValue(__CSectionEvents_RefreshValueEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_RefreshValueDelegate != null && eventSinkHelper.m_RefreshValueDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `DataSourceChanged` handler, running `Init` first when no connection point is
		/// held.
		/// </summary>
		public void add_DataSourceChanged(__CSectionEvents_DataSourceChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_DataSourceChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `DataSourceChanged` registration.
		/// </summary>
		public void remove_DataSourceChanged(__CSectionEvents_DataSourceChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_DataSourceChangedDelegate != null && eventSinkHelper.m_DataSourceChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `DefaultValueChanged` handler on a new sink helper.
		/// </summary>
		public void add_DefaultValueChanged(__CSectionEvents_DefaultValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_DefaultValueChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `DefaultValueChanged` registration by delegate equality.
		/// </summary>
		public void remove_DefaultValueChanged(__CSectionEvents_DefaultValueChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_DefaultValueChangedDelegate != null && eventSinkHelper.m_DefaultValueChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `VisibilityChanged` handler through its own advised helper.
		/// </summary>
		public void add_VisibilityChanged(__CSectionEvents_VisibilityChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_VisibilityChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `VisibilityChanged` helper matching the handler.
		/// </summary>
		public void remove_VisibilityChanged(__CSectionEvents_VisibilityChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_VisibilityChangedDelegate != null && eventSinkHelper.m_VisibilityChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `ReadOnlyChanged` handler on a fresh sink helper.
		/// </summary>
		public void add_ReadOnlyChanged(__CSectionEvents_ReadOnlyChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_ReadOnlyChangedDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `ReadOnlyChanged` registration; if it was the last helper overall, both
		/// fields return to null.
		/// </summary>
		public void remove_ReadOnlyChanged(__CSectionEvents_ReadOnlyChangedEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_ReadOnlyChangedDelegate != null && eventSinkHelper.m_ReadOnlyChangedDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `RequestVirtualValue` handler through its own advised helper.
		/// </summary>
		public void add_RequestVirtualValue(__CSectionEvents_RequestVirtualValueEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_RequestVirtualValueDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes the first `RequestVirtualValue` helper equal to the handler.
		/// </summary>
		public void remove_RequestVirtualValue(__CSectionEvents_RequestVirtualValueEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_RequestVirtualValueDelegate != null && eventSinkHelper.m_RequestVirtualValueDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Adds a `FormatValue` handler on a new sink helper, following the same lock, lazy `Init`
		/// and `Advise` sequence.
		/// </summary>
		public void add_FormatValue(__CSectionEvents_FormatValueEventHandler handler)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				__CSectionEvents_SinkHelper eventSinkHelper = new __CSectionEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(eventSinkHelper, out cookie);
				eventSinkHelper.m_dwCookie = cookie;
				eventSinkHelper.m_FormatValueDelegate = handler;
				m_aEventSinkHelpers.Add(eventSinkHelper);
			}
		}

		/// <summary>
		/// Removes one `FormatValue` registration and unadvises it with its stored cookie.
		/// </summary>
		public void remove_FormatValue(__CSectionEvents_FormatValueEventHandler handler)
		{
			lock(this)
			{
				if (m_aEventSinkHelpers == null)
					return;

				int count = m_aEventSinkHelpers.Count;

				for (int index = 0; index < count; ++index)
				{
					__CSectionEvents_SinkHelper eventSinkHelper = (__CSectionEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (eventSinkHelper.m_FormatValueDelegate != null && eventSinkHelper.m_FormatValueDelegate.Equals(handler))
					{
						m_aEventSinkHelpers.RemoveAt(index);
						m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
						if (count <= 1)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Stores the container only. No connection point is requested until the first handler is
		/// added, so construction makes no connection-point calls.
		/// </summary>
		public __CSectionEvents_EventProvider(object container)
		{
			// The cast throws `InvalidCastException` when the object does not expose
			// `IConnectionPointContainer`. A null container passes the cast and only fails once
			// the first add calls `Init`.
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
		}

		/// <summary>
		/// Ends the provider's subscriptions through `RalleRix.EventProviderSinks`, then runs
		/// finalization and suppresses the runtime's later finalizer call.
		/// </summary>
		public void Dispose()
		{
			// Both fields are passed by reference, so that call can reset the connection point and
			// the helper list in place on this instance.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			// Invokes the non-public `Finalize` method declared on `Object` through reflection
			// against this instance, before finalization is suppressed.
			typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			// Keeps the runtime from queuing this object for finalization after `Dispose` has run.
			GC.SuppressFinalize(this);
		}
        /// <summary>
        /// Explicit implementations of `__CSectionEvents_Event`: a `+=` or `-=` on the interface
        /// event lands in the matching `add_` or `remove_` method above, so all locking and
        /// connection-point work happens there.
        /// </summary>
        event __CSectionEvents_BeforeAddEventHandler __CSectionEvents_Event.BeforeAdd { add { add_BeforeAdd(value); } remove { remove_BeforeAdd(value); } }
        event __CSectionEvents_AfterAddEventHandler __CSectionEvents_Event.AfterAdd { add { add_AfterAdd(value); } remove { remove_AfterAdd(value); } }
        event __CSectionEvents_BeforeDeleteEventHandler __CSectionEvents_Event.BeforeDelete { add { add_BeforeDelete(value); } remove { remove_BeforeDelete(value); } }
        event __CSectionEvents_BeginDeleteEventHandler __CSectionEvents_Event.BeginDelete { add { add_BeginDelete(value); } remove { remove_BeginDelete(value); } }
        event __CSectionEvents_AfterDeleteEventHandler __CSectionEvents_Event.AfterDelete { add { add_AfterDelete(value); } remove { remove_AfterDelete(value); } }
        event __CSectionEvents_BeforeSaveEventHandler __CSectionEvents_Event.BeforeSave { add { add_BeforeSave(value); } remove { remove_BeforeSave(value); } }
        event __CSectionEvents_BeforeSaveNewEventHandler __CSectionEvents_Event.BeforeSaveNew { add { add_BeforeSaveNew(value); } remove { remove_BeforeSaveNew(value); } }
        event __CSectionEvents_BeginSaveEventHandler __CSectionEvents_Event.BeginSave { add { add_BeginSave(value); } remove { remove_BeginSave(value); } }
        event __CSectionEvents_EndSaveEventHandler __CSectionEvents_Event.EndSave { add { add_EndSave(value); } remove { remove_EndSave(value); } }
        event __CSectionEvents_AfterSaveNewEventHandler __CSectionEvents_Event.AfterSaveNew { add { add_AfterSaveNew(value); } remove { remove_AfterSaveNew(value); } }
        event __CSectionEvents_AfterSaveEventHandler __CSectionEvents_Event.AfterSave { add { add_AfterSave(value); } remove { remove_AfterSave(value); } }
        event __CSectionEvents_BeforeCancelEventHandler __CSectionEvents_Event.BeforeCancel { add { add_BeforeCancel(value); } remove { remove_BeforeCancel(value); } }
        event __CSectionEvents_AfterCancelEventHandler __CSectionEvents_Event.AfterCancel { add { add_AfterCancel(value); } remove { remove_AfterCancel(value); } }
        /// <summary>
        /// As with every line here, the event is reachable only through an `__CSectionEvents_Event`
        /// reference; the public `add_Validate` and `remove_Validate` can also be called directly
        /// with the same effect.
        /// </summary>
        event __CSectionEvents_ValidateEventHandler __CSectionEvents_Event.Validate { add { add_Validate(value); } remove { remove_Validate(value); } }
        event __CSectionEvents_BeforeOpenDataSetEventHandler __CSectionEvents_Event.BeforeOpenDataSet { add { add_BeforeOpenDataSet(value); } remove { remove_BeforeOpenDataSet(value); } }
        event __CSectionEvents_AfterOpenDataSetEventHandler __CSectionEvents_Event.AfterOpenDataSet { add { add_AfterOpenDataSet(value); } remove { remove_AfterOpenDataSet(value); } }
        event __CSectionEvents_InitialFetchCompleteEventHandler __CSectionEvents_Event.InitialFetchComplete { add { add_InitialFetchComplete(value); } remove { remove_InitialFetchComplete(value); } }
        event __CSectionEvents_FetchProgressEventHandler __CSectionEvents_Event.FetchProgress { add { add_FetchProgress(value); } remove { remove_FetchProgress(value); } }
        event __CSectionEvents_FetchCompleteEventHandler __CSectionEvents_Event.FetchComplete { add { add_FetchComplete(value); } remove { remove_FetchComplete(value); } }
        event __CSectionEvents_AfterResyncOnConflictEventHandler __CSectionEvents_Event.AfterResyncOnConflict { add { add_AfterResyncOnConflict(value); } remove { remove_AfterResyncOnConflict(value); } }
        event __CSectionEvents_AfterRollbackEventHandler __CSectionEvents_Event.AfterRollback { add { add_AfterRollback(value); } remove { remove_AfterRollback(value); } }
        event __CSectionEvents_RecordLoadedEventHandler __CSectionEvents_Event.RecordLoaded { add { add_RecordLoaded(value); } remove { remove_RecordLoaded(value); } }
        event __CSectionEvents_BeforeValueChangedEventHandler __CSectionEvents_Event.BeforeValueChanged { add { add_BeforeValueChanged(value); } remove { remove_BeforeValueChanged(value); } }
        event __CSectionEvents_ValueChangedEventHandler __CSectionEvents_Event.ValueChanged { add { add_ValueChanged(value); } remove { remove_ValueChanged(value); } }
        event __CSectionEvents_AfterValueChangedEventHandler __CSectionEvents_Event.AfterValueChanged { add { add_AfterValueChanged(value); } remove { remove_AfterValueChanged(value); } }
        event __CSectionEvents_RefreshValueEventHandler __CSectionEvents_Event.RefreshValue { add { add_RefreshValue(value); } remove { remove_RefreshValue(value); } }
        event __CSectionEvents_DataSourceChangedEventHandler __CSectionEvents_Event.DataSourceChanged { add { add_DataSourceChanged(value); } remove { remove_DataSourceChanged(value); } }
        event __CSectionEvents_DefaultValueChangedEventHandler __CSectionEvents_Event.DefaultValueChanged { add { add_DefaultValueChanged(value); } remove { remove_DefaultValueChanged(value); } }
        event __CSectionEvents_VisibilityChangedEventHandler __CSectionEvents_Event.VisibilityChanged { add { add_VisibilityChanged(value); } remove { remove_VisibilityChanged(value); } }
        event __CSectionEvents_ReadOnlyChangedEventHandler __CSectionEvents_Event.ReadOnlyChanged { add { add_ReadOnlyChanged(value); } remove { remove_ReadOnlyChanged(value); } }
        event __CSectionEvents_RequestVirtualValueEventHandler __CSectionEvents_Event.RequestVirtualValue { add { add_RequestVirtualValue(value); } remove { remove_RequestVirtualValue(value); } }
        /// <summary>
        /// The last forwarding pair; any event added to the interface needs its own
        /// `add_`/`remove_` pair and a delegate field on the sink helper to follow the same
        /// pattern.
        /// </summary>
        event __CSectionEvents_FormatValueEventHandler __CSectionEvents_Event.FormatValue { add { add_FormatValue(value); } remove { remove_FormatValue(value); } }
	}//end class __CSectionEvents_EventProvider 
}
