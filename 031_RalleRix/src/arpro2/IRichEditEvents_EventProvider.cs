/*
 * Turns COM connection-point events into .NET events for the rich-edit control, and provides a
 * sink type that forwards the report object's COM callbacks to delegates. The provider wraps the
 * object's IConnectionPointContainer. The first subscription finds the connection point, and each
 * later subscription advises a fresh sink helper that holds one delegate and its cookie. Removing
 * the last helper releases the connection point, so a new subscription starts the lookup again.
 * All add and remove paths take a lock on the provider and share one helper list and one
 * connection point. IActiveReportEvents_SinkHelper implements the report event interface, and each
 * of its methods calls its matching public delegate field when that field is set.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
using System.Collections;

namespace arpro2
{
	/// <summary>
	/// Implements the twelve events of IRichEditEvents_Event on top of one COM connection point,
	/// which is created lazily and shared by all subscribers.
	/// </summary>
	internal sealed class IRichEditEvents_EventProvider : IRichEditEvents_Event, IDisposable
	{
		/// <summary>
		/// Runs only while m_ConnectionPoint is null, and always under the provider's lock. If
		/// FindConnectionPoint fails, its HRESULT surfaces as an exception before m_ConnectionPoint
		/// is assigned, so it stays null and the next add calls Init again.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
			// Interface ID of the outgoing event interface requested from the container. It has to
			// match a source interface the COM object supports.
			System.Guid tmpGuid = new System.Guid(new Byte[]{ 0xa5, 0x36, 0x5a, 0xa2, 0x2e, 0xbc, 0xe1, 0x4d, 0xb7, 0xbc, 0xe9, 0x76, 0x8b, 0xb5, 0x6d, 0x25});
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tempConnectionPoint);
			m_ConnectionPoint = tempConnectionPoint;
			// A new list is created each time Init runs. This rebuilds it after a final remove has
			// set it to null.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each call advises a separate helper, even for a delegate that is already registered.
		/// Adding the same handler twice therefore gives two cookies, two entries and two calls per
		/// event.
		/// </summary>
		public void add_Change(IRichEditEvents_ChangeEventHandler handler)
		{
			// One lock on the provider covers every event's add and remove, because all of them
			// read and change the same list and connection point.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					// Lazy setup: no COM call is made until the first subscription of any event
					// kind.
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				// If Advise throws, the helper is never added to the list, and the finally block
				// still releases the lock.
				m_ConnectionPoint.Advise(helper,out dwCookie);
				// The cookie is kept on the helper so that remove can later pass it to Unadvise
				// for exactly this advisement.
				helper.m_dwCookie = dwCookie;
				helper.m_ChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one registration: the first helper whose Change delegate equals the
		/// handler. Passing null, or an unknown handler, leaves everything unchanged.
		/// </summary>
		public void remove_Change(IRichEditEvents_ChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// The list is null before the first add and after the last remove, so removing in
				// either state does nothing.
				if (m_aEventSinkHelpers != null)
				{
					// cnt is the count taken before RemoveAt, so cnt == 1 means the list has just
					// become empty.
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						// Delegate.Equals compares target and method, so a new delegate built for
						// the same method on the same object still matches. Helpers that were
						// registered for other events have null here and are skipped.
						if (helper.m_ChangeDelegate != null && helper.m_ChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							// Unadvise runs before the connection point can be released below,
							// because it needs that connection point.
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// Example: a single Click handler registered gives cnt = 1. Index 0
							// matches and is removed and unadvised, then the connection point is
							// released and both fields are set to null, so the next add runs Init
							// again.
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stopping after the first match keeps the loop from using indexes
							// that shifted when RemoveAt ran, and leaves any duplicate
							// registrations in place.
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
		/// Same pattern as add_Change, but it fills m_ClickDelegate. Helpers for different events
		/// all go into the one shared list.
		/// </summary>
		public void add_Click(IRichEditEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Searches the shared list for a matching Click delegate only. A helper added for another
		/// event is never matched here, even if it wraps the same method.
		/// </summary>
		public void remove_Click(IRichEditEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_ClickDelegate != null && helper.m_ClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a DblClick subscription in the same way. If no connection point exists yet, it sets
		/// one up first.
		/// </summary>
		public void add_DblClick(IRichEditEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Once a DblClick handler is removed, cnt decides whether the shared connection point is
		/// released. This happens only when no helper for any event remains.
		/// </summary>
		public void remove_DblClick(IRichEditEvents_DblClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_DblClickDelegate != null && helper.m_DblClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Each KeyDown subscriber gets its own helper and cookie, so each one can be unadvised on
		/// its own.
		/// </summary>
		public void add_KeyDown(IRichEditEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Example: a KeyDown handler and a Click handler are registered, giving cnt = 2. Removing
		/// the KeyDown handler unadvises its cookie, while the connection point and the list stay
		/// in place for the Click helper.
		/// </summary>
		public void remove_KeyDown(IRichEditEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_KeyDownDelegate != null && helper.m_KeyDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a KeyUp subscription: lazy Init, Advise, then the helper is recorded under the
		/// lock.
		/// </summary>
		public void add_KeyUp(IRichEditEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_KeyUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removing a KeyUp handler that was never added walks the whole list without a match and
		/// changes nothing.
		/// </summary>
		public void remove_KeyUp(IRichEditEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_KeyUpDelegate != null && helper.m_KeyUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a KeyPress subscription in the same way as the other add_ methods.
		/// </summary>
		public void add_KeyPress(IRichEditEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first matching KeyPress helper. Duplicates of that handler stay advised
		/// until further removes.
		/// </summary>
		public void remove_KeyPress(IRichEditEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_KeyPressDelegate != null && helper.m_KeyPressDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a MouseDown subscription. The lock makes the null check and Init run only once when
		/// threads subscribe at the same time.
		/// </summary>
		public void add_MouseDown(IRichEditEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one MouseDown registration and releases the connection point when it was the
		/// last helper.
		/// </summary>
		public void remove_MouseDown(IRichEditEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_MouseDownDelegate != null && helper.m_MouseDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a MouseMove subscription with its own advisement.
		/// </summary>
		public void add_MouseMove(IRichEditEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one MouseMove registration, following the same steps as remove_Change.
		/// </summary>
		public void remove_MouseMove(IRichEditEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_MouseMoveDelegate != null && helper.m_MouseMoveDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a MouseUp subscription with its own advisement.
		/// </summary>
		public void add_MouseUp(IRichEditEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one MouseUp registration, following the same steps as remove_Change.
		/// </summary>
		public void remove_MouseUp(IRichEditEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_MouseUpDelegate != null && helper.m_MouseUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a SelChange subscription with its own advisement.
		/// </summary>
		public void add_SelChange(IRichEditEvents_SelChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_SelChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one SelChange registration, following the same steps as remove_Change.
		/// </summary>
		public void remove_SelChange(IRichEditEvents_SelChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_SelChangeDelegate != null && helper.m_SelChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds an Error subscription with its own advisement.
		/// </summary>
		public void add_Error(IRichEditEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_ErrorDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one Error registration, following the same steps as remove_Change.
		/// </summary>
		public void remove_Error(IRichEditEvents_ErrorEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_ErrorDelegate != null && helper.m_ErrorDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Adds a FormatChange subscription with its own advisement.
		/// </summary>
		public void add_FormatChange(IRichEditEvents_FormatChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}

				IRichEditEvents_SinkHelper helper = new IRichEditEvents_SinkHelper();
				int dwCookie;
				m_ConnectionPoint.Advise(helper,out dwCookie);
				helper.m_dwCookie = dwCookie;
				helper.m_FormatChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes one FormatChange registration, following the same steps as remove_Change.
		/// </summary>
		public void remove_FormatChange(IRichEditEvents_FormatChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int cnt = m_aEventSinkHelpers.Count;
					for (int index = 0; index < cnt; index++)
					{
						IRichEditEvents_SinkHelper helper = (IRichEditEvents_SinkHelper)m_aEventSinkHelpers[index];
						if (helper.m_FormatChangeDelegate != null && helper.m_FormatChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if (cnt == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint); m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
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
		/// Only stores the container and makes no COM call yet. The cast throws
		/// InvalidCastException if the object does not expose IConnectionPointContainer.
		/// </summary>
		public IRichEditEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Dispose unadvises every remaining helper, releases the connection point and suppresses
		/// finalization.
		/// </summary>
		public void Dispose()
		{
			// Both fields are passed by ref, so the called method can reset them on this instance.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			System.GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Set once by the constructor, and used by Init whenever a connection point has to be
		/// found.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one helper per successful Advise in the order they were added. It is null whenever
		/// m_ConnectionPoint is null.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Shared by all twelve events. It is non-null from a successful Init until the last helper
		/// is removed.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Explicit interface events send += and -= on IRichEditEvents_Event into the locked add_
        /// and remove_ methods above.
        /// </summary>
        event IRichEditEvents_ChangeEventHandler IRichEditEvents_Event.Change { add { add_Change(value); } remove { remove_Change(value); } }
        event IRichEditEvents_ClickEventHandler IRichEditEvents_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
        event IRichEditEvents_DblClickEventHandler IRichEditEvents_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event IRichEditEvents_KeyDownEventHandler IRichEditEvents_Event.KeyDown { add { add_KeyDown(value); } remove { remove_KeyDown(value); } }
        event IRichEditEvents_KeyUpEventHandler IRichEditEvents_Event.KeyUp { add { add_KeyUp(value); } remove { remove_KeyUp(value); } }
        event IRichEditEvents_KeyPressEventHandler IRichEditEvents_Event.KeyPress { add { add_KeyPress(value); } remove { remove_KeyPress(value); } }
        event IRichEditEvents_MouseDownEventHandler IRichEditEvents_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event IRichEditEvents_MouseMoveEventHandler IRichEditEvents_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event IRichEditEvents_MouseUpEventHandler IRichEditEvents_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
        event IRichEditEvents_SelChangeEventHandler IRichEditEvents_Event.SelChange { add { add_SelChange(value); } remove { remove_SelChange(value); } }
        event IRichEditEvents_ErrorEventHandler IRichEditEvents_Event.Error { add { add_Error(value); } remove { remove_Error(value); } }
        event IRichEditEvents_FormatChangeEventHandler IRichEditEvents_Event.FormatChange { add { add_FormatChange(value); } remove { remove_FormatChange(value); } }
	}

	/// <summary>
	/// With ClassInterfaceType.None, COM sees only the IActiveReportEvents interface and no
	/// generated class interface. FHidden marks the type as hidden in the type library.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class IActiveReportEvents_SinkHelper : IActiveReportEvents
	{
		/// <summary>
		/// Like every callback here, it does nothing when no delegate is assigned, so a helper only
		/// reacts to the event it was set up for.
		/// </summary>
		public void ReportStart()
		{
			if (m_ReportStartDelegate != null)				m_ReportStartDelegate();
		}

		public void ReportEnd()
		{
			if (m_ReportEndDelegate != null)				m_ReportEndDelegate();
		}

		public void PageStart()
		{
			if (m_PageStartDelegate != null)				m_PageStartDelegate();
		}

		public void PageEnd()
		{
			if (m_PageEndDelegate != null)				m_PageEndDelegate();
		}

		public void NoData()
		{
			if (m_NoDataDelegate != null)				m_NoDataDelegate();
		}

		public void PrintProgress(int param0)
		{
			if (m_PrintProgressDelegate != null)				m_PrintProgressDelegate(param0);
		}

		/// <summary>
		/// All seven arguments go to the handler unchanged. Any effect on the caller depends on the
		/// ReturnString and ReturnBool objects that are passed in.
		/// </summary>
		public void Error(Int16 param0,ReturnString param1,int param2,string param3,string param4,int param5,ReturnBool param6)
		{
			if (m_ErrorDelegate != null)				m_ErrorDelegate(param0,param1,param2,param3,param4,param5,param6);
		}

		public void ToolbarClick(DDTool param0)
		{
			if (m_ToolbarClickDelegate != null)				m_ToolbarClickDelegate(param0);
		}

		public void TOCClick(Int16 param0,int param1,int param2)
		{
			if (m_TOCClickDelegate != null)				m_TOCClickDelegate(param0,param1,param2);
		}

		public void TOCSelChange(int param0)
		{
			if (m_TOCSelChangeDelegate != null)				m_TOCSelChangeDelegate(param0);
		}

		/// <summary>
		/// param0 is passed by ref, so a value the handler writes goes back to the COM caller. With
		/// no handler, the caller gets its original value.
		/// </summary>
		public void KeyDown(ref Int16 param0,Int16 param1)
		{
			if (m_KeyDownDelegate != null)				m_KeyDownDelegate(ref param0,param1);
		}

		public void KeyUp(ref Int16 param0,Int16 param1)
		{
			if (m_KeyUpDelegate != null)				m_KeyUpDelegate(ref param0,param1);
		}

		/// <summary>
		/// Same ref pass-through as KeyDown: the handler can replace the value in param0.
		/// </summary>
		public void KeyPress(ref Int16 param0)
		{
			if (m_KeyPressDelegate != null)				m_KeyPressDelegate(ref param0);
		}

		public void PrintAborted()
		{
			if (m_PrintAbortedDelegate != null)				m_PrintAbortedDelegate();
		}

		public void DataInitialize()
		{
			if (m_DataInitializeDelegate != null)				m_DataInitializeDelegate();
		}

		/// <summary>
		/// The handler can set param0 through the ref. The value of param0 after the call is what
		/// the COM caller sees.
		/// </summary>
		public void FetchData(ref bool param0)
		{
			if (m_FetchDataDelegate != null)				m_FetchDataDelegate(ref param0);
		}

		/// <summary>
		/// Only the string goes by ref, so the handler can replace param1 and the caller receives
		/// the new string.
		/// </summary>
		public void hyperLink(Int16 param0,ref string param1)
		{
			if (m_hyperLinkDelegate != null)				m_hyperLinkDelegate(param0,ref param1);
		}

		public void MouseOver(int param0,int param1,string param2)
		{
			if (m_MouseOverDelegate != null)				m_MouseOverDelegate(param0,param1,param2);
		}

		public void FindProgress(FindResults param0)
		{
			if (m_FindProgressDelegate != null)				m_FindProgressDelegate(param0);
		}

		public void PromptDialogClosed(bool param0)
		{
			if (m_PromptDialogClosedDelegate != null)				m_PromptDialogClosedDelegate(param0);
		}

		/// <summary>
		/// Internal, so only this assembly creates instances. It sets all twenty delegates to null
		/// and the cookie to 0 explicitly, which matches the field defaults.
		/// </summary>
		internal IActiveReportEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ReportStartDelegate = null;
			m_ReportEndDelegate = null;
			m_PageStartDelegate = null;
			m_PageEndDelegate = null;
			m_NoDataDelegate = null;
			m_PrintProgressDelegate = null;
			m_ErrorDelegate = null;
			m_ToolbarClickDelegate = null;
			m_TOCClickDelegate = null;
			m_TOCSelChangeDelegate = null;
			m_KeyDownDelegate = null;
			m_KeyUpDelegate = null;
			m_KeyPressDelegate = null;
			m_PrintAbortedDelegate = null;
			m_DataInitializeDelegate = null;
			m_FetchDataDelegate = null;
			m_hyperLinkDelegate = null;
			m_MouseOverDelegate = null;
			m_FindProgressDelegate = null;
			m_PromptDialogClosedDelegate = null;
		}

		/// <summary>
		/// Public so that code outside the class can assign each delegate directly. A callback
		/// fires only for the fields that are set.
		/// </summary>
		public IActiveReportEvents_ReportStartEventHandler m_ReportStartDelegate;
		public IActiveReportEvents_ReportEndEventHandler m_ReportEndDelegate;
		public IActiveReportEvents_PageStartEventHandler m_PageStartDelegate;
		public IActiveReportEvents_PageEndEventHandler m_PageEndDelegate;
		public IActiveReportEvents_NoDataEventHandler m_NoDataDelegate;
		public IActiveReportEvents_PrintProgressEventHandler m_PrintProgressDelegate;
		public IActiveReportEvents_ErrorEventHandler m_ErrorDelegate;
		public IActiveReportEvents_ToolbarClickEventHandler m_ToolbarClickDelegate;
		public IActiveReportEvents_TOCClickEventHandler m_TOCClickDelegate;
		public IActiveReportEvents_TOCSelChangeEventHandler m_TOCSelChangeDelegate;
		public IActiveReportEvents_KeyDownEventHandler m_KeyDownDelegate;
		public IActiveReportEvents_KeyUpEventHandler m_KeyUpDelegate;
		public IActiveReportEvents_KeyPressEventHandler m_KeyPressDelegate;
		public IActiveReportEvents_PrintAbortedEventHandler m_PrintAbortedDelegate;
		public IActiveReportEvents_DataInitializeEventHandler m_DataInitializeDelegate;
		public IActiveReportEvents_FetchDataEventHandler m_FetchDataDelegate;
		public IActiveReportEvents_hyperLinkEventHandler m_hyperLinkDelegate;
		public IActiveReportEvents_MouseOverEventHandler m_MouseOverDelegate;
		public IActiveReportEvents_FindProgressEventHandler m_FindProgressDelegate;
		public IActiveReportEvents_PromptDialogClosedEventHandler m_PromptDialogClosedDelegate;
		/// <summary>
		/// Starts at 0 from the constructor. Nothing in this class reads or changes it.
		/// </summary>
		public int m_dwCookie;
	}
}
