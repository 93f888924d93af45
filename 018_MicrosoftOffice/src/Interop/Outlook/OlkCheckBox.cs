/*
 * Connects check-box COM events to .NET delegates. OlkCheckBoxEvents_EventProvider wraps a
 * connection point container. The first add_ call looks up the event connection point. Each add_
 * then creates a new OlkCheckBoxEvents_SinkHelper that holds only that one handler, advises it on
 * the connection point and keeps it, with its cookie, in a list. When the source fires an event,
 * each advised sink gets it and calls its own delegate for that event if one is set. Each remove_
 * unadvises the first sink whose delegate of that kind equals the handler, and once the list is
 * empty it releases the connection point, so the next add_ looks it up again.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Threading;


namespace Microsoft.Office.Interop.Outlook
{
	/// <summary>
	/// The provider below sets exactly one of the thirteen delegate fields on each instance it
	/// creates, so a sink reacts to one event kind and ignores events of every other kind it
	/// receives.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class OlkCheckBoxEvents_SinkHelper : OlkCheckBoxEvents
	{
		public OlkCheckBoxEvents_ClickEventHandler m_ClickDelegate;

		public OlkCheckBoxEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkCheckBoxEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkCheckBoxEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkCheckBoxEvents_MouseUpEventHandler m_MouseUpDelegate;

		public OlkCheckBoxEvents_EnterEventHandler m_EnterDelegate;

		public OlkCheckBoxEvents_ExitEventHandler m_ExitDelegate;

		public OlkCheckBoxEvents_KeyDownEventHandler m_KeyDownDelegate;

		public OlkCheckBoxEvents_KeyPressEventHandler m_KeyPressDelegate;

		public OlkCheckBoxEvents_KeyUpEventHandler m_KeyUpDelegate;

		public OlkCheckBoxEvents_ChangeEventHandler m_ChangeDelegate;

		public OlkCheckBoxEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;

		public OlkCheckBoxEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;

		/// <summary>
		/// Cookie returned by Advise for this sink; remove_ methods pass it to Unadvise to end this
		/// sink's connection. It stays 0 until the provider stores it.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Every event method here follows one pattern: invoke the delegate only when it is
		/// non-null. A sink set up for another event therefore returns at once.
		/// </summary>
		public void Click()
		{
			if (null != m_ClickDelegate)
			{
				m_ClickDelegate();
			}
		}

		public void DoubleClick()
		{
			if (null != m_DoubleClickDelegate)
			{
				m_DoubleClickDelegate();
			}
		}

		/// <summary>
		/// Button, shift state and the two float values are forwarded as received, with no
		/// conversion.
		/// </summary>
		public void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseDownDelegate)
			{
				m_MouseDownDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseMoveDelegate)
			{
				m_MouseMoveDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseUpDelegate)
			{
				m_MouseUpDelegate(param0, param1, param2, param3);
			}
		}

		/// <summary>
		/// Like Click, this event carries no arguments, so the sink only checks its delegate and
		/// calls it.
		/// </summary>
		public void Enter()
		{
			if (null != m_EnterDelegate)
			{
				m_EnterDelegate();
			}
		}

		/// <summary>
		/// param0 is passed by ref, so a value the handler writes reaches this method's caller.
		/// With no handler set, param0 comes back unchanged.
		/// </summary>
		public void Exit(ref bool param0)
		{
			if (null != m_ExitDelegate)
			{
				m_ExitDelegate(ref param0);
			}
		}

		/// <summary>
		/// The int is passed by ref, so the handler can replace it and the caller sees the new
		/// value. The shift state is passed by value.
		/// </summary>
		public void KeyDown(ref int param0, OlShiftState param1)
		{
			if (null != m_KeyDownDelegate)
			{
				m_KeyDownDelegate(ref param0, param1);
			}
		}

		/// <summary>
		/// Same ref rule as KeyDown: a handler's write to param0 is returned to the caller.
		/// </summary>
		public void KeyPress(ref int param0)
		{
			if (null != m_KeyPressDelegate)
			{
				m_KeyPressDelegate(ref param0);
			}
		}

		/// <summary>
		/// Mirrors KeyDown: the int goes by ref and the shift state by value.
		/// </summary>
		public void KeyUp(ref int param0, OlShiftState param1)
		{
			if (null != m_KeyUpDelegate)
			{
				m_KeyUpDelegate(ref param0, param1);
			}
		}

		/// <summary>
		/// Change, AfterUpdate and Enter take no arguments, so nothing flows back to the caller
		/// from them.
		/// </summary>
		public void Change()
		{
			if (null != m_ChangeDelegate)
			{
				m_ChangeDelegate();
			}
		}

		public void AfterUpdate()
		{
			if (null != m_AfterUpdateDelegate)
			{
				m_AfterUpdateDelegate();
			}
		}

		/// <summary>
		/// As with Exit, the bool goes by ref, so the handler's value flows back to the caller. It
		/// is left unchanged when no handler is set.
		/// </summary>
		public void BeforeUpdate(ref bool param0)
		{
			if (null != m_BeforeUpdateDelegate)
			{
				m_BeforeUpdateDelegate(ref param0);
			}
		}

		/// <summary>
		/// Internal, so only this assembly creates sinks. Each starts with every delegate null and
		/// a zero cookie, and so ignores all events until a field is set.
		/// </summary>
		internal OlkCheckBoxEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ClickDelegate = null;
			m_DoubleClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_EnterDelegate = null;
			m_ExitDelegate = null;
			m_KeyDownDelegate = null;
			m_KeyPressDelegate = null;
			m_KeyUpDelegate = null;
			m_ChangeDelegate = null;
			m_AfterUpdateDelegate = null;
			m_BeforeUpdateDelegate = null;
		}
	}
	internal sealed partial class OlkCheckBoxEvents_EventProvider : OlkCheckBoxEvents_Event, IDisposable
	{
		/// <summary>
		/// Set once by the constructor. Init uses it every time the connection point has to be
		/// looked up again.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds every sink advised through this provider, in the order added. It is null before
		/// the first add_ and again after the last sink is removed.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null before first use and after the last sink is removed. add_ methods test it to decide
		/// whether Init must run.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the event connection point and starts an empty sink list. It is called only
		/// from add_ methods, inside their lock, and only when m_ConnectionPoint is null.
		/// </summary>
		private void Init()
		{
			IConnectionPoint point = null;
			// These 16 bytes form the interface identifier passed to FindConnectionPoint.
			Guid guid = new Guid(new byte[16]
			{
				226,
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
				70
			});
			// With the ComTypes declaration, a failing HRESULT here becomes an exception. In that
			// case neither field below is assigned, and the caller's finally block releases the
			// lock.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out point);
			m_ConnectionPoint = point;
			// Assigned right after the connection point, so outside a failed Init both fields are
			// null or non-null together.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each call advises a separate sink, so adding the same handler twice creates two sinks
		/// and the handler runs twice per Click.
		/// </summary>
		public void add_Click(OlkCheckBoxEvents_ClickEventHandler handler)
		{
			// Locks on the provider itself, so concurrent add_ and remove_ calls cannot interleave
			// Init, Advise and list changes.
			Monitor.Enter(this);
			try
			{
				// Looks up the connection point lazily, on the first add_ or the first add_ after
				// everything was removed.
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				// If Advise throws, the new sink never reaches the list and no cookie is kept for
				// it. The connection point found by Init stays in place.
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				// The cookie and handler are stored only after Advise returns. A Click that
				// arrives in between finds a null delegate and does nothing.
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_ClickDelegate = handler;
				// The list keeps the sink reachable from here and pairs it with its cookie for the
				// later Unadvise.
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// If the handler was never added, or no add_ has run yet, nothing changes and no error is
		/// raised.
		/// </summary>
		public void remove_Click(OlkCheckBoxEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// A null list means no sink is currently advised, so there is nothing to search.
				if (null != m_aEventSinkHelpers)
				{
					// count is read before RemoveAt, so the test count <= 1 below means the list
					// has just become empty. Example: with two sinks, count is 2, one is removed
					// and the connection point stays.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Delegate Equals compares target and method, so a new delegate built from
						// the same object and method matches the one added earlier. Sinks made for
						// other events have a null field here and are skipped.
						if (null != olkCheckBoxEvents_SinkHelper.m_ClickDelegate && olkCheckBoxEvents_SinkHelper.m_ClickDelegate.Equals(handler))
						{
							// The sink leaves the list before Unadvise is called. If Unadvise
							// throws, the sink is already gone from the list and the lock is still
							// released by the finally block.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
							if (count <= 1)
							{
								// Releasing the connection point and nulling both fields returns
								// the provider to its starting state, so the next add_ runs Init
								// again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops at the first match, so one call removes one sink even if the
							// handler was added several times. Leaving here also keeps the loop
							// from indexing past the shortened list.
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
		/// Same steps as add_Click, with the handler stored in m_DoubleClickDelegate.
		/// </summary>
		public void add_DoubleClick(OlkCheckBoxEvents_DoubleClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_DoubleClickDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search, removal and release rules as remove_Click, matching on
		/// m_DoubleClickDelegate.
		/// </summary>
		public void remove_DoubleClick(OlkCheckBoxEvents_DoubleClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_DoubleClickDelegate && olkCheckBoxEvents_SinkHelper.m_DoubleClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_MouseDownDelegate.
		/// </summary>
		public void add_MouseDown(OlkCheckBoxEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_MouseDownDelegate.
		/// </summary>
		public void remove_MouseDown(OlkCheckBoxEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_MouseDownDelegate && olkCheckBoxEvents_SinkHelper.m_MouseDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
							// Only when this was the last sink of any event kind is the shared
							// connection point released. Sinks for other events keep it alive.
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_MouseMoveDelegate.
		/// </summary>
		public void add_MouseMove(OlkCheckBoxEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_MouseMoveDelegate.
		/// </summary>
		public void remove_MouseMove(OlkCheckBoxEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_MouseMoveDelegate && olkCheckBoxEvents_SinkHelper.m_MouseMoveDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_MouseUpDelegate.
		/// </summary>
		public void add_MouseUp(OlkCheckBoxEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_MouseUpDelegate.
		/// </summary>
		public void remove_MouseUp(OlkCheckBoxEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_MouseUpDelegate && olkCheckBoxEvents_SinkHelper.m_MouseUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_EnterDelegate.
		/// </summary>
		public void add_Enter(OlkCheckBoxEvents_EnterEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_EnterDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_EnterDelegate.
		/// </summary>
		public void remove_Enter(OlkCheckBoxEvents_EnterEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_EnterDelegate && olkCheckBoxEvents_SinkHelper.m_EnterDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click. The stored handler receives the ref bool through the sink's
		/// Exit method.
		/// </summary>
		public void add_Exit(OlkCheckBoxEvents_ExitEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Only this field is set, so the new sink reacts to Exit alone.
				olkCheckBoxEvents_SinkHelper.m_ExitDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_ExitDelegate.
		/// </summary>
		public void remove_Exit(OlkCheckBoxEvents_ExitEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_ExitDelegate && olkCheckBoxEvents_SinkHelper.m_ExitDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_KeyDownDelegate. Its ref int is
		/// passed through by the sink.
		/// </summary>
		public void add_KeyDown(OlkCheckBoxEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_KeyDownDelegate.
		/// </summary>
		public void remove_KeyDown(OlkCheckBoxEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_KeyDownDelegate && olkCheckBoxEvents_SinkHelper.m_KeyDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_KeyPressDelegate.
		/// </summary>
		public void add_KeyPress(OlkCheckBoxEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_KeyPressDelegate.
		/// </summary>
		public void remove_KeyPress(OlkCheckBoxEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_KeyPressDelegate && olkCheckBoxEvents_SinkHelper.m_KeyPressDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_KeyUpDelegate.
		/// </summary>
		public void add_KeyUp(OlkCheckBoxEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_KeyUpDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_KeyUpDelegate.
		/// </summary>
		public void remove_KeyUp(OlkCheckBoxEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_KeyUpDelegate && olkCheckBoxEvents_SinkHelper.m_KeyUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_ChangeDelegate.
		/// </summary>
		public void add_Change(OlkCheckBoxEvents_ChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_ChangeDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_ChangeDelegate.
		/// </summary>
		public void remove_Change(OlkCheckBoxEvents_ChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_ChangeDelegate && olkCheckBoxEvents_SinkHelper.m_ChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, with the handler stored in m_AfterUpdateDelegate.
		/// </summary>
		public void add_AfterUpdate(OlkCheckBoxEvents_AfterUpdateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_AfterUpdateDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_AfterUpdateDelegate.
		/// </summary>
		public void remove_AfterUpdate(OlkCheckBoxEvents_AfterUpdateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_AfterUpdateDelegate && olkCheckBoxEvents_SinkHelper.m_AfterUpdateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click. The stored handler receives the ref bool through the sink's
		/// BeforeUpdate method.
		/// </summary>
		public void add_BeforeUpdate(OlkCheckBoxEvents_BeforeUpdateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
				{
					Init();
				}
				OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = new OlkCheckBoxEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkCheckBoxEvents_SinkHelper, out pdwCookie);
				olkCheckBoxEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkCheckBoxEvents_SinkHelper.m_BeforeUpdateDelegate = handler;
				m_aEventSinkHelpers.Add(olkCheckBoxEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same as remove_Click, matching on m_BeforeUpdateDelegate.
		/// </summary>
		public void remove_BeforeUpdate(OlkCheckBoxEvents_BeforeUpdateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						OlkCheckBoxEvents_SinkHelper olkCheckBoxEvents_SinkHelper = (OlkCheckBoxEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (null != olkCheckBoxEvents_SinkHelper.m_BeforeUpdateDelegate && olkCheckBoxEvents_SinkHelper.m_BeforeUpdateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(olkCheckBoxEvents_SinkHelper.m_dwCookie);
							// count here is the list size before this removal. A value of 1 means
							// the sink just removed was the only one left for any event.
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast runs here, so a container that does not implement IConnectionPointContainer
		/// fails at construction. No connection point is looked up until the first add_.
		/// </summary>
		public OlkCheckBoxEvents_EventProvider([MarshalAs(UnmanagedType.IUnknown)] object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		/// <summary>
		/// Runs the class's Finalize directly, then suppresses finalization so the garbage
		/// collector does not run it a second time for this instance.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
