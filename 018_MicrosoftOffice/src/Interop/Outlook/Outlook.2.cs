/*
 * Routes COM connection-point events to .NET delegates through two kinds of classes. A sink helper
 * implements a source interface, holds one delegate per event and forwards each incoming call to
 * that delegate when it is set. An event provider wraps an object that must implement
 * IConnectionPointContainer and looks up the connection point lazily, on the first add call. Each
 * add call creates a fresh helper, registers it with Advise, stores the returned cookie and keeps
 * the helper in a list. A remove call finds the helper by delegate, unadvises it, and releases the
 * connection point once the last helper is gone, so a later add starts over with Init.
 */
namespace Microsoft.Office.Interop.Outlook
{
	/// <summary>
	/// Sink object handed to the connection point by InspectorEvents_EventProvider; each instance
	/// normally carries one delegate, and the other event methods on that instance do nothing.
	/// </summary>
	[global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	[global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class InspectorEvents_SinkHelper : InspectorEvents
	{
		/// <summary>
		/// Set only by add_Activate on the provider; stays null on helpers created for the other
		/// two events.
		/// </summary>
		public InspectorEvents_ActivateEventHandler m_ActivateDelegate;

		public InspectorEvents_DeactivateEventHandler m_DeactivateDelegate;

		public InspectorEvents_CloseEventHandler m_CloseDelegate;

		/// <summary>
		/// Cookie returned by Advise for this helper, kept so the matching remove method can pass
		/// it to Unadvise; zero until Advise returns.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// Invoked by the COM event source; with no delegate set the call returns quietly instead
		/// of throwing.
		/// </summary>
		public void Activate()
		{
			if (m_ActivateDelegate != null)
			{
				m_ActivateDelegate();
			}
		}

		public void Deactivate()
		{
			if (m_DeactivateDelegate != null)
			{
				m_DeactivateDelegate();
			}
		}

		public void Close()
		{
			if (m_CloseDelegate != null)
			{
				m_CloseDelegate();
			}
		}
		/// <summary>
		/// Internal, so only code in this assembly creates helpers; every delegate starts null and
		/// the cookie starts at zero.
		/// </summary>
		internal InspectorEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ActivateDelegate = null;
			m_DeactivateDelegate = null;
			m_CloseDelegate = null;
		}
	}
	internal sealed partial class InspectorEvents_EventProvider : InspectorEvents_Event, global::System.IDisposable
	{
		/// <summary>
		/// Cast from the constructor argument and read only by Init, so it must stay valid for as
		/// long as handlers may be added.
		/// </summary>
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds every advised helper in the order added; null before the first add and again after
		/// the last handler is removed.
		/// </summary>
		private global::System.Collections.ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Null means "not connected": each add method tests it to decide whether Init must run
		/// first.
		/// </summary>
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Asks the container for the connection point matching the interface ID built from the 16
		/// bytes below, then starts a new empty helper list.
		/// </summary>
		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
			global::System.Guid riid = new global::System.Guid(new byte[16]
			{
				125,
				48,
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
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
			m_ConnectionPoint = ppCP;
			// Safe to replace the list here because Init runs only while m_ConnectionPoint is
			// null, which is also when the list has been dropped.
			m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}

		/// <summary>
		/// Each call advises a separate helper, so adding the same handler twice gives two helpers,
		/// two cookies and two calls per event.
		/// </summary>
		public void add_Activate(InspectorEvents_ActivateEventHandler handler)
		{
			// Locks on the provider itself, so all add and remove calls on one instance run one at
			// a time; the finally block releases the lock even when Advise throws.
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					// Lazy connection: the first add, or the first add after the last remove,
					// looks up the connection point again.
					Init();
				}
				InspectorEvents_SinkHelper inspectorEvents_SinkHelper = new InspectorEvents_SinkHelper();
				int pdwCookie = 0;
				// If Advise throws, the helper never reaches the list, so no remove call will try
				// to unadvise it.
				m_ConnectionPoint.Advise(inspectorEvents_SinkHelper, out pdwCookie);
				inspectorEvents_SinkHelper.m_dwCookie = pdwCookie;
				// Until this assignment the helper's Activate sees a null delegate and does
				// nothing.
				inspectorEvents_SinkHelper.m_ActivateDelegate = handler;
				// Recording the helper lets remove_Activate find it later by delegate and read
				// back its cookie.
				m_aEventSinkHelpers.Add(inspectorEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes at most one registration per call: the first helper in list order whose Activate
		/// delegate equals the handler.
		/// </summary>
		public void remove_Activate(InspectorEvents_ActivateEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				// Null list means nothing was added since the last full teardown, so the call does
				// nothing.
				if (m_aEventSinkHelpers != null)
				{
					// Count is read before any removal; the loop ends after the first match, so
					// the stale value never indexes past the shortened list.
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							InspectorEvents_SinkHelper inspectorEvents_SinkHelper = (InspectorEvents_SinkHelper)m_aEventSinkHelpers[index];
							// Delegate.Equals compares target and method, so a different delegate
							// instance wrapping the same method on the same object still matches.
							if (inspectorEvents_SinkHelper.m_ActivateDelegate == null || !inspectorEvents_SinkHelper.m_ActivateDelegate.Equals(handler))
							{
								// In a do-while, continue jumps to the ++index < count test, so the
								// scan moves on to the next helper instead of restarting.
								continue;
							}
							// Taken out of the list before Unadvise; if Unadvise throws, the
							// helper is already gone from the list and will not be found again.
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(inspectorEvents_SinkHelper.m_dwCookie);
							// Example: with two helpers, removing one leaves count at 2, so the
							// connection point is kept for the remaining helper; with one helper,
							// count is 1 and the code falls through to release it.
							if (count > 1)
							{
								break;
							}
							// Last handler gone: the COM reference to the connection point is
							// released and both fields are nulled, so the next add runs Init
							// again.
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same registration steps as add_Activate, with the handler stored in
		/// m_DeactivateDelegate.
		/// </summary>
		public void add_Deactivate(InspectorEvents_DeactivateEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				InspectorEvents_SinkHelper inspectorEvents_SinkHelper = new InspectorEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(inspectorEvents_SinkHelper, out pdwCookie);
				inspectorEvents_SinkHelper.m_dwCookie = pdwCookie;
				inspectorEvents_SinkHelper.m_DeactivateDelegate = handler;
				m_aEventSinkHelpers.Add(inspectorEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only on m_DeactivateDelegate, so a helper holding an Activate or Close handler
		/// is never removed here even if it wraps the same method.
		/// </summary>
		public void remove_Deactivate(InspectorEvents_DeactivateEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							InspectorEvents_SinkHelper inspectorEvents_SinkHelper = (InspectorEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (inspectorEvents_SinkHelper.m_DeactivateDelegate == null || !inspectorEvents_SinkHelper.m_DeactivateDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(inspectorEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same registration steps as add_Activate, with the handler stored in m_CloseDelegate.
		/// </summary>
		public void add_Close(InspectorEvents_CloseEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				InspectorEvents_SinkHelper inspectorEvents_SinkHelper = new InspectorEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(inspectorEvents_SinkHelper, out pdwCookie);
				inspectorEvents_SinkHelper.m_dwCookie = pdwCookie;
				inspectorEvents_SinkHelper.m_CloseDelegate = handler;
				m_aEventSinkHelpers.Add(inspectorEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search and teardown as remove_Activate, matching on m_CloseDelegate.
		/// </summary>
		public void remove_Close(InspectorEvents_CloseEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							InspectorEvents_SinkHelper inspectorEvents_SinkHelper = (InspectorEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (inspectorEvents_SinkHelper.m_CloseDelegate == null || !inspectorEvents_SinkHelper.m_CloseDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(inspectorEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// The cast happens here, so an object without IConnectionPointContainer fails at
		/// construction with InvalidCastException rather than on the first add.
		/// </summary>
		public InspectorEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Calls Finalize directly, then GC.SuppressFinalize so the runtime does not run the
		/// finalizer a second time for this object.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			global::System.GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// Sink for OlkSenderPhotoEvents_EventProvider with six event delegates; as with the inspector
	/// helper, each add call fills in just one of them.
	/// </summary>
	[global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	[global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class OlkSenderPhotoEvents_SinkHelper : OlkSenderPhotoEvents
	{
		/// <summary>
		/// Assigned only by add_Click; null on helpers created for the other five events.
		/// </summary>
		public OlkSenderPhotoEvents_ClickEventHandler m_ClickDelegate;

		public OlkSenderPhotoEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkSenderPhotoEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkSenderPhotoEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkSenderPhotoEvents_MouseUpEventHandler m_MouseUpDelegate;

		public OlkSenderPhotoEvents_ChangeEventHandler m_ChangeDelegate;

		/// <summary>
		/// Cookie from Advise, read back by the remove methods for Unadvise; zero until Advise
		/// returns.
		/// </summary>
		public int m_dwCookie;

		public void Click()
		{
			if (m_ClickDelegate != null)
			{
				m_ClickDelegate();
			}
		}

		public void DoubleClick()
		{
			if (m_DoubleClickDelegate != null)
			{
				m_DoubleClickDelegate();
			}
		}

		/// <summary>
		/// The button, shift state and two float values are forwarded in their original order
		/// without change.
		/// </summary>
		public void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseUpDelegate != null)
			{
				m_MouseUpDelegate(param0, param1, param2, param3);
			}
		}

		/// <summary>
		/// Forwards the event without arguments; nothing happens when no Change handler is set on
		/// this helper.
		/// </summary>
		public void Change()
		{
			if (m_ChangeDelegate != null)
			{
				m_ChangeDelegate();
			}
		}
		/// <summary>
		/// Internal constructor that leaves all six delegates null and the cookie at zero until an
		/// add method fills them in.
		/// </summary>
		internal OlkSenderPhotoEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ClickDelegate = null;
			m_DoubleClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_ChangeDelegate = null;
		}
	}
	internal sealed partial class OlkSenderPhotoEvents_EventProvider : OlkSenderPhotoEvents_Event, global::System.IDisposable
	{
		/// <summary>
		/// Set from the constructor argument and read only by Init when it looks up the connection
		/// point.
		/// </summary>
		private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Null before the first add and after the last remove; otherwise lists the advised helpers
		/// in the order they were added.
		/// </summary>
		private global::System.Collections.ArrayList m_aEventSinkHelpers;

		private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Same lookup as the inspector provider's Init, but with a different 16-byte interface ID,
		/// so it reaches a different connection point of the container.
		/// </summary>
		private void Init()
		{
			global::System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
			global::System.Guid riid = new global::System.Guid(new byte[16]
			{
				86,
				115,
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
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
			m_ConnectionPoint = ppCP;
			m_aEventSinkHelpers = new global::System.Collections.ArrayList();
		}

		/// <summary>
		/// Creates and advises a new helper per call, connecting first if m_ConnectionPoint is
		/// null, then stores the handler in m_ClickDelegate.
		/// </summary>
		public void add_Click(OlkSenderPhotoEvents_ClickEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removes the earliest helper whose m_ClickDelegate equals the handler; when it was the
		/// only helper of any event kind, the connection point is released too.
		/// </summary>
		public void remove_Click(OlkSenderPhotoEvents_ClickEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_ClickDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_ClickDelegate.Equals(handler))
							{
								// As in remove_Activate, continue goes to the ++index test and the
								// loop moves on to the next helper.
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							// Count covers helpers of all six events, not just Click ones: one
							// Click helper plus one Change helper gives count 2, so removing the
							// Click helper keeps the connection.
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, storing the handler in m_DoubleClickDelegate.
		/// </summary>
		public void add_DoubleClick(OlkSenderPhotoEvents_DoubleClickEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_DoubleClickDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as remove_Click, matching only m_DoubleClickDelegate.
		/// </summary>
		public void remove_DoubleClick(OlkSenderPhotoEvents_DoubleClickEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_DoubleClickDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_DoubleClickDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click; the stored handler gets the four mouse arguments from
		/// MouseDown.
		/// </summary>
		public void add_MouseDown(OlkSenderPhotoEvents_MouseDownEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as remove_Click, matching only m_MouseDownDelegate.
		/// </summary>
		public void remove_MouseDown(OlkSenderPhotoEvents_MouseDownEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_MouseDownDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_MouseDownDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, storing the handler in m_MouseMoveDelegate.
		/// </summary>
		public void add_MouseMove(OlkSenderPhotoEvents_MouseMoveEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as remove_Click, matching only m_MouseMoveDelegate.
		/// </summary>
		public void remove_MouseMove(OlkSenderPhotoEvents_MouseMoveEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_MouseMoveDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_MouseMoveDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, storing the handler in m_MouseUpDelegate.
		/// </summary>
		public void add_MouseUp(OlkSenderPhotoEvents_MouseUpEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as remove_Click, matching only m_MouseUpDelegate.
		/// </summary>
		public void remove_MouseUp(OlkSenderPhotoEvents_MouseUpEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_MouseUpDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_MouseUpDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same steps as add_Click, storing the handler in m_ChangeDelegate.
		/// </summary>
		public void add_Change(OlkSenderPhotoEvents_ChangeEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = new OlkSenderPhotoEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(olkSenderPhotoEvents_SinkHelper, out pdwCookie);
				olkSenderPhotoEvents_SinkHelper.m_dwCookie = pdwCookie;
				olkSenderPhotoEvents_SinkHelper.m_ChangeDelegate = handler;
				m_aEventSinkHelpers.Add(olkSenderPhotoEvents_SinkHelper);
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search as remove_Click, matching only m_ChangeDelegate; removing the last helper of
		/// any kind nulls both fields.
		/// </summary>
		public void remove_Change(OlkSenderPhotoEvents_ChangeEventHandler handler)
		{
			global::System.Threading.Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						do
						{
							OlkSenderPhotoEvents_SinkHelper olkSenderPhotoEvents_SinkHelper = (OlkSenderPhotoEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (olkSenderPhotoEvents_SinkHelper.m_ChangeDelegate == null || !olkSenderPhotoEvents_SinkHelper.m_ChangeDelegate.Equals(handler))
							{
								continue;
							}
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(olkSenderPhotoEvents_SinkHelper.m_dwCookie);
							if (count > 1)
							{
								break;
							}
							global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						while (++index < count);
					}
				}
			}
			finally
			{
				global::System.Threading.Monitor.Exit(this);
			}
		}
		/// <summary>
		/// Casts the container at construction; the connection point itself is not looked up until
		/// the first add call.
		/// </summary>
		public OlkSenderPhotoEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Calls Finalize directly, then suppresses the runtime finalizer for this object.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			global::System.GC.SuppressFinalize(this);
		}
	}
	/// <summary>
	/// Sink class with fourteen event delegates; several of its methods take ref parameters, so a
	/// handler's changes go back to the caller.
	/// </summary>
	[global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
	[global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	public sealed class OlkComboBoxEvents_SinkHelper : OlkComboBoxEvents
	{
		/// <summary>
		/// Stays null until assigned; Click then does nothing.
		/// </summary>
		public OlkComboBoxEvents_ClickEventHandler m_ClickDelegate;

		public OlkComboBoxEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkComboBoxEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkComboBoxEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkComboBoxEvents_MouseUpEventHandler m_MouseUpDelegate;

		public OlkComboBoxEvents_EnterEventHandler m_EnterDelegate;

		public OlkComboBoxEvents_ExitEventHandler m_ExitDelegate;

		public OlkComboBoxEvents_KeyDownEventHandler m_KeyDownDelegate;

		public OlkComboBoxEvents_KeyPressEventHandler m_KeyPressDelegate;

		public OlkComboBoxEvents_KeyUpEventHandler m_KeyUpDelegate;

		public OlkComboBoxEvents_ChangeEventHandler m_ChangeDelegate;

		public OlkComboBoxEvents_DropButtonClickEventHandler m_DropButtonClickDelegate;

		public OlkComboBoxEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;

		public OlkComboBoxEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;

		/// <summary>
		/// Holds the Advise cookie for this helper; zero until it is assigned.
		/// </summary>
		public int m_dwCookie;

		public void Click()
		{
			if (m_ClickDelegate != null)
			{
				m_ClickDelegate();
			}
		}

		public void DoubleClick()
		{
			if (m_DoubleClickDelegate != null)
			{
				m_DoubleClickDelegate();
			}
		}

		/// <summary>
		/// Forwards the button, shift state and two float values unchanged to the MouseDown
		/// delegate when one is set.
		/// </summary>
		public void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (m_MouseUpDelegate != null)
			{
				m_MouseUpDelegate(param0, param1, param2, param3);
			}
		}

		public void Enter()
		{
			if (m_EnterDelegate != null)
			{
				m_EnterDelegate();
			}
		}

		/// <summary>
		/// param0 is passed by reference, so a value the handler writes into it is visible to the
		/// caller after Exit returns; with no handler it comes back unchanged.
		/// </summary>
		public void Exit(ref bool param0)
		{
			if (m_ExitDelegate != null)
			{
				m_ExitDelegate(ref param0);
			}
		}

		/// <summary>
		/// The int is passed by reference to the handler, which may replace it before KeyDown
		/// returns; the shift state is passed by value.
		/// </summary>
		public void KeyDown(ref int param0, OlShiftState param1)
		{
			if (m_KeyDownDelegate != null)
			{
				m_KeyDownDelegate(ref param0, param1);
			}
		}

		/// <summary>
		/// The handler may change the int through the reference; with no handler it comes back as
		/// passed.
		/// </summary>
		public void KeyPress(ref int param0)
		{
			if (m_KeyPressDelegate != null)
			{
				m_KeyPressDelegate(ref param0);
			}
		}

		/// <summary>
		/// Same by-reference int handling as KeyDown.
		/// </summary>
		public void KeyUp(ref int param0, OlShiftState param1)
		{
			if (m_KeyUpDelegate != null)
			{
				m_KeyUpDelegate(ref param0, param1);
			}
		}

		public void Change()
		{
			if (m_ChangeDelegate != null)
			{
				m_ChangeDelegate();
			}
		}

		public void DropButtonClick()
		{
			if (m_DropButtonClickDelegate != null)
			{
				m_DropButtonClickDelegate();
			}
		}

		public void AfterUpdate()
		{
			if (m_AfterUpdateDelegate != null)
			{
				m_AfterUpdateDelegate();
			}
		}

		/// <summary>
		/// The handler gets param0 by reference, so a value it writes is seen by the caller once
		/// BeforeUpdate returns.
		/// </summary>
		public void BeforeUpdate(ref bool param0)
		{
			if (m_BeforeUpdateDelegate != null)
			{
				m_BeforeUpdateDelegate(ref param0);
			}
		}
		/// <summary>
		/// Internal constructor that leaves all fourteen delegates null and the cookie at zero, so
		/// every event method is a no-op until a delegate is assigned.
		/// </summary>
		internal OlkComboBoxEvents_SinkHelper()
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
			m_DropButtonClickDelegate = null;
			m_AfterUpdateDelegate = null;
			m_BeforeUpdateDelegate = null;
		}
	}
}
