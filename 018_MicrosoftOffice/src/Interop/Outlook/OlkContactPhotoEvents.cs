/*
 * Connects .NET delegates to the eleven event methods of a COM event source (mouse, key, focus,
 * Click, DoubleClick and Change). Each add_* call creates a new sink object, registers it on the
 * source's connection point with Advise, stores the returned cookie in it, sets that event's
 * delegate field and appends it to a list. The source then calls the sink's methods, which forward
 * to the delegate when one is set. Each remove_* call unadvises and drops the first sink holding
 * an equal delegate for its event. The connection point and list are created on the first add and
 * released when the last sink goes, and every add and remove locks on the provider.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
using System.Threading;
using Microsoft.Office.Interop.Outlook;


namespace Microsoft.Office.Interop.Outlook
{
	/// <summary>
	/// Each instance is one COM connection. The source calls all of its event methods, but the
	/// add_* call that created it sets only one delegate field, so the other methods do nothing.
	/// ClassInterfaceType.None stops COM from generating a class interface, so COM sees the object
	/// only through the event interface it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class OlkContactPhotoEvents_SinkHelper : OlkContactPhotoEvents
	{
		/// <summary>
		/// These fields are public so the provider can set one of them right after Advise. The
		/// provider's add_* methods set only one per sink, and remove_* finds a sink by comparing
		/// the field for its own event.
		/// </summary>
		public OlkContactPhotoEvents_ClickEventHandler m_ClickDelegate;

		public OlkContactPhotoEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkContactPhotoEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkContactPhotoEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkContactPhotoEvents_MouseUpEventHandler m_MouseUpDelegate;

		public OlkContactPhotoEvents_EnterEventHandler m_EnterDelegate;

		public OlkContactPhotoEvents_ExitEventHandler m_ExitDelegate;

		public OlkContactPhotoEvents_KeyDownEventHandler m_KeyDownDelegate;

		public OlkContactPhotoEvents_KeyPressEventHandler m_KeyPressDelegate;

		public OlkContactPhotoEvents_KeyUpEventHandler m_KeyUpDelegate;

		public OlkContactPhotoEvents_ChangeEventHandler m_ChangeDelegate;

		/// <summary>
		/// This is the cookie from IConnectionPoint.Advise for this sink. remove_* passes it to
		/// Unadvise to end this one connection. It stays zero until the add_* call stores it.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Each event method forwards in one line. The ?. operator turns an event with no delegate
		/// on this sink into a no-op, so a sink receives every event but acts on one.
		/// </summary>
		public void Click()=>m_ClickDelegate?.Invoke();

		public void DoubleClick()=>m_DoubleClickDelegate?.Invoke();

		/// <summary>
		/// Button, shift state and the X and Y coordinates are handed to the delegate unchanged.
		/// </summary>
		public void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y)=>m_MouseDownDelegate?.Invoke(Button, Shift, X, Y);

		public void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y)=>m_MouseMoveDelegate?.Invoke(Button, Shift, X, Y);

		public void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y)=>m_MouseUpDelegate?.Invoke(Button, Shift, X, Y);

		public void Enter()=>m_EnterDelegate?.Invoke();

		/// <summary>
		/// Cancel is passed by reference, so a value the handler assigns is written back to the
		/// caller that raised Exit.
		/// </summary>
		public void Exit(ref bool Cancel)=>m_ExitDelegate?.Invoke(ref Cancel);

		/// <summary>
		/// KeyCode is by reference, so whatever the handler assigns is passed back out to the
		/// caller.
		/// </summary>
		public void KeyDown(ref int KeyCode, OlShiftState Shift)=>m_KeyDownDelegate?.Invoke(ref KeyCode, Shift);

		/// <summary>
		/// KeyAscii is by reference in the same way, so the handler's assignment flows back to the
		/// caller.
		/// </summary>
		public void KeyPress(ref int KeyAscii)=>m_KeyPressDelegate?.Invoke(ref KeyAscii);

		public void KeyUp(ref int KeyCode, OlShiftState Shift)=>m_KeyUpDelegate?.Invoke(ref KeyCode, Shift);

		public void Change()=>m_ChangeDelegate?.Invoke();

		/// <summary>
		/// Only code in this assembly can construct a sink. Fields start at zero and null, and the
		/// provider fills in the cookie and one delegate after Advise succeeds.
		/// </summary>
		internal OlkContactPhotoEvents_SinkHelper()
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
		}
	}

	internal sealed partial class OlkContactPhotoEvents_EventProvider : OlkContactPhotoEvents_Event, IDisposable
	{
		/// <summary>
		/// This holds the COM object given to the constructor. Only Init uses it, to look up the
		/// connection point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Sinks are kept in subscription order, one per add_* call. The list is null before the
		/// first add and again after the last sink is removed. remove_* tests it for null and
		/// returns early.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Init finds the connection point when first needed. A null value is what makes add_* call
		/// Init. remove_* releases it and sets it to null once the list empties.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Looks up the connection point and creates a fresh empty sink list, under the calling
		/// add_* method's lock. It runs on the first add and again on any add after the last remove
		/// reset both fields. If the lookup throws, neither field changes and the exception leaves
		/// through the add_* method after the lock is released.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			// The Guid(byte[]) constructor needs exactly 16 bytes, and this array has 5 + 7 + 4.
			// The resulting id chooses which connection point FindConnectionPoint returns.
			Guid riid = new Guid(new byte[] { 236, 114, 6, 0, 0,
				0, 0, 0, 192, 0, 0, 0,
				0, 0, 0, 70 });
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
			m_ConnectionPoint = pCP;
			// A new list is created here, not reused, because remove_* sets the old one to null
			// when it empties.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Subscribes handler by advising a brand-new sink. Each call opens its own COM connection,
		/// so adding the same handler twice gives two sinks, and the handler runs twice per Click.
		/// </summary>
		public void add_Click(OlkContactPhotoEvents_ClickEventHandler handler)
		{
			// Locking on the provider keeps Init, Advise and the list update together. Concurrent
			// add and remove calls on the same provider wait here.
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				// Advise runs before the sink is stored. If it throws, the list is unchanged, the
				// new sink is dropped, and the finally block still releases the lock.
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				// An event that reaches the sink before this assignment finds the field null and
				// is skipped by the ?. check.
				olkContactPhotoEvents_SinkHelper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// This removes the first sink, in subscription order, whose Click delegate equals handler
		/// under Delegate.Equals. If one handler was added twice, each call removes only one copy.
		/// An unknown or null handler returns without any change. The other remove_* methods follow
		/// this same pattern.
		/// </summary>
		public void remove_Click(OlkContactPhotoEvents_ClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				// Null means nothing was added yet or the last sink was already removed, so there
				// is nothing to unadvise.
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				// This is a linear scan for the first match. Sinks for other events have a null
				// Click field and are skipped. Example: with sinks [A: Click h1, B: MouseDown h2,
				// C: Click h1] and handler h1, the scan stops at index 0, so only A goes and C
				// keeps firing.
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_ClickDelegate != null && olkContactPhotoEvents_SinkHelper.m_ClickDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				// Unadvise ends only the removed sink's connection, identified by the cookie
				// stored when it was added.
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				// count was read before RemoveAt, so count <= 1 means the list is now empty. The
				// connection point is then released and both fields reset, so the next add_* runs
				// Init again. In the example, removing A (count 3) keeps both fields. Removing C
				// next sees count 2. Removing B last sees count 1 and releases both.
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same subscribe steps as add_Click. Each call adds one more COM connection, whose sink
		/// stores handler in its DoubleClick field.
		/// </summary>
		public void add_DoubleClick(OlkContactPhotoEvents_DoubleClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_DoubleClickDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only the DoubleClick field is compared. A sink made by add_Click is never removed here,
		/// even if its delegate wraps the same method.
		/// </summary>
		public void remove_DoubleClick(OlkContactPhotoEvents_DoubleClickEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_DoubleClickDelegate != null && olkContactPhotoEvents_SinkHelper.m_DoubleClickDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Advises a new sink whose MouseDown field receives the button, shift state and
		/// coordinates of each press.
		/// </summary>
		public void add_MouseDown(OlkContactPhotoEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The scan is the same as remove_Click but compares MouseDown fields. Removing the last
		/// sink of any kind releases the shared connection point.
		/// </summary>
		public void remove_MouseDown(OlkContactPhotoEvents_MouseDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_MouseDownDelegate != null && olkContactPhotoEvents_SinkHelper.m_MouseDownDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Each MouseMove subscriber gets its own sink and cookie, so every registered handler is
		/// called on every move the source reports.
		/// </summary>
		public void add_MouseMove(OlkContactPhotoEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Finds the first sink whose MouseMove field equals handler. A handler that was never
		/// added leaves the list and connection untouched.
		/// </summary>
		public void remove_MouseMove(OlkContactPhotoEvents_MouseMoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_MouseMoveDelegate != null && olkContactPhotoEvents_SinkHelper.m_MouseMoveDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Stores handler in a new sink's MouseUp field after Advise has returned its cookie.
		/// </summary>
		public void add_MouseUp(OlkContactPhotoEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unsubscribes one MouseUp registration per call, unadvising only that sink's cookie.
		/// </summary>
		public void remove_MouseUp(OlkContactPhotoEvents_MouseUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_MouseUpDelegate != null && olkContactPhotoEvents_SinkHelper.m_MouseUpDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Subscribes an Enter handler through its own advised sink. Enter carries no arguments to
		/// forward.
		/// </summary>
		public void add_Enter(OlkContactPhotoEvents_EnterEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_EnterDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Compares only the Enter field. Other sinks stay connected, and the connection point
		/// stays open while any remain.
		/// </summary>
		public void remove_Enter(OlkContactPhotoEvents_EnterEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_EnterDelegate != null && olkContactPhotoEvents_SinkHelper.m_EnterDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The sink's Exit method passes Cancel by reference, so a handler added here can write a
		/// value back to the caller.
		/// </summary>
		public void add_Exit(OlkContactPhotoEvents_ExitEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_ExitDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first sink holding an equal Exit delegate. If this empties the list, the
		/// connection point is released.
		/// </summary>
		public void remove_Exit(OlkContactPhotoEvents_ExitEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_ExitDelegate != null && olkContactPhotoEvents_SinkHelper.m_ExitDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Each KeyDown subscriber gets a separate sink. KeyCode is by reference, so a handler
		/// added earlier in the list may leave a changed value in it.
		/// </summary>
		public void add_KeyDown(OlkContactPhotoEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// One KeyDown registration is removed per call, in subscription order, so duplicates need
		/// one call each.
		/// </summary>
		public void remove_KeyDown(OlkContactPhotoEvents_KeyDownEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_KeyDownDelegate != null && olkContactPhotoEvents_SinkHelper.m_KeyDownDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Stores handler in a new sink's KeyPress field. KeyAscii reaches it by reference.
		/// </summary>
		public void add_KeyPress(OlkContactPhotoEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Looks for the first matching KeyPress delegate and ends that sink's connection by its
		/// cookie.
		/// </summary>
		public void remove_KeyPress(OlkContactPhotoEvents_KeyPressEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_KeyPressDelegate != null && olkContactPhotoEvents_SinkHelper.m_KeyPressDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A new sink for KeyUp is advised and appended under the provider lock, like the other
		/// add_* methods.
		/// </summary>
		public void add_KeyUp(OlkContactPhotoEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_KeyUpDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Compares only KeyUp fields. Sinks for other events never match here.
		/// </summary>
		public void remove_KeyUp(OlkContactPhotoEvents_KeyUpEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_KeyUpDelegate != null && olkContactPhotoEvents_SinkHelper.m_KeyUpDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Subscribes a Change handler on its own connection. Change carries no arguments.
		/// </summary>
		public void add_Change(OlkContactPhotoEvents_ChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = new OlkContactPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkContactPhotoEvents_SinkHelper, out pdwCookie);
				olkContactPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkContactPhotoEvents_SinkHelper.m_ChangeDelegate = handler;
				m_aEventSinkHelpers.Add(olkContactPhotoEvents_SinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the first equal Change delegate. When it was the only sink left, both the
		/// connection point and the list are reset to null.
		/// </summary>
		public void remove_Change(OlkContactPhotoEvents_ChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers == null)
				{
					return;
				}
				int count = m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 >= count)
				{
					return;
				}
				while (true)
				{
					OlkContactPhotoEvents_SinkHelper olkContactPhotoEvents_SinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (olkContactPhotoEvents_SinkHelper.m_ChangeDelegate != null && olkContactPhotoEvents_SinkHelper.m_ChangeDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				OlkContactPhotoEvents_SinkHelper removedSinkHelper = (OlkContactPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				if (count <= 1)
				{
					Marshal.ReleaseComObject(m_ConnectionPoint);
					m_ConnectionPoint = null;
					m_aEventSinkHelpers = null;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Nothing is connected here. The first add_* call performs the connection point lookup.
		/// The cast fails if container does not implement IConnectionPointContainer.
		/// </summary>
		public OlkContactPhotoEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Calls the class's Finalize method directly, then GC.SuppressFinalize so the runtime does
		/// not call the finalizer again for this object.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}

}
