/*
 * Turns Outlook COM events into .NET handler subscriptions through COM connection points. Each
 * event provider holds an object cast to IConnectionPointContainer and looks up one connection
 * point the first time a handler is added. For every add it creates a new sink helper, advises it
 * on that connection point, and stores it with its cookie in a list shared by all of that
 * provider's events. A sink helper is the object the COM source calls; each of its methods
 * forwards to its own delegate field only when that field is set, and the providers set exactly
 * one such field per sink. A remove unadvises the matching sink, and when the last sink goes the
 * connection point is released and looked up again on the next add.
 */
using System.Runtime.InteropServices;
using System;

namespace Microsoft.Office.Interop.Outlook
{

	#region OlkInfoBarEvents_EventProvider

	internal sealed partial class OlkInfoBarEvents_EventProvider
		: OlkInfoBarEvents_Event, IDisposable
	{
		//
		// Private data members
		//
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
		/// <summary>
		/// Holds every advised sink for all event kinds of this provider, in the order added. It is
		/// null before the first add and becomes null again after the last remove releases the
		/// connection point.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		/// <summary>
		/// Null means no connection point is held. The add methods test this field, not the list,
		/// to decide whether Init must run.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

		/// <summary>
		/// Runs under the monitor from an add when no connection point is held. It replaces the
		/// sink list with a new empty one, which is correct only because the remove methods null
		/// the list whenever they null the connection point.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
			// The 16 bytes form the ID of the event interface this provider advises on. The
			// Guid(byte[]) constructor reads the first three fields little-endian, so the bytes
			// must stay in exactly this order.
			Guid tmpGuid = new Guid(new Byte[] { 0xF7, 0x72, 0x06, 0x00,
												 0x00, 0x00, 0x00, 0x00,
												 0xC0, 0x00, 0x00, 0x00,
												 0x00, 0x00, 0x00, 0x46 });
			// FindConnectionPoint on the ComTypes interface turns a failing HRESULT into an
			// exception. In that case Init stops before either field is set, and the calling add
			// fails with the monitor released by its finally.
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmpConnectionPoint);
			m_ConnectionPoint = tmpConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		//
		// Event OlkInfoBarEvents.Click wrappers
		//
		public void add_Click(OlkInfoBarEvents_ClickEventHandler handler)
		{
			// Locks on the provider instance itself, so adds and removes for any of its events run
			// one at a time. The finally releases the lock even when Init or Advise throws.
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OlkInfoBarEvents_SinkHelper tmpSinkHelper = new OlkInfoBarEvents_SinkHelper();
				Int32 tmpCookie;
				// Advise hands the COM source a reference to the new sink and returns the cookie
				// that Unadvise needs later. If Advise throws, the sink is never stored, so
				// nothing has to be undone.
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				// The delegate is set only after Advise. An event that reaches this sink in
				// between finds a null delegate and is ignored.
				tmpSinkHelper.m_ClickDelegate = handler;
				// Each add creates its own sink, so adding the same handler twice advises two
				// sinks and the handler runs twice per event.
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_Click(OlkInfoBarEvents_ClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// A null list means nothing is subscribed, either because no add has run yet or
				// because the last sink was already removed. In that case the remove does nothing.
				if (null != m_aEventSinkHelpers)
				{
					// imax is the count before removal, so imax <= 1 below means this sink was the
					// only one and the list is now empty.
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OlkInfoBarEvents_SinkHelper tmpSinkHelper = ((OlkInfoBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						// All sinks of this provider share one list, so sinks made for other
						// events have a null Click delegate and are skipped. Delegate Equals
						// compares target and method, so a different delegate instance built from
						// the same method and target also matches.
						if ((null != tmpSinkHelper.m_ClickDelegate) && (tmpSinkHelper.m_ClickDelegate.Equals(handler) == true))
						{
							// RemoveAt shifts later items down, which cannot disturb the loop
							// because the break follows right after.
							m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise uses this sink's own cookie, so the source stops calling
							// this sink alone while every other sink stays advised.
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
							{
								// Example: after add_Click(a) and add_DoubleClick(b), the list is
								// [Click a, DoubleClick b]. remove_Click(a) sees imax 2, removes
								// index 0 and keeps the connection point. remove_DoubleClick(b)
								// then sees imax 1, removes index 0 and reaches this block, which
								// releases the connection point so the next add runs Init again.
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								// Nulling the list together with the connection point keeps the
								// two in step, which Init relies on when it makes a fresh list.
								m_aEventSinkHelpers = null;
							}
							// Only the first sink whose delegate equals handler is removed. If the
							// same handler was added twice, it stays subscribed once until it is
							// removed again.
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

		//
		// Event OlkInfoBarEvents.DoubleClick wrappers
		//
		public void add_DoubleClick(OlkInfoBarEvents_DoubleClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				// Same steps as add_Click. Only the delegate field set on the new sink differs,
				// and that field decides which sink method forwards events to the handler.
				OlkInfoBarEvents_SinkHelper tmpSinkHelper = new OlkInfoBarEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				tmpSinkHelper.m_DoubleClickDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_DoubleClick(OlkInfoBarEvents_DoubleClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OlkInfoBarEvents_SinkHelper tmpSinkHelper = ((OlkInfoBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						// Only sinks created by add_DoubleClick have this field set, so Click or
						// mouse sinks holding an equal delegate are not touched.
						if ((null != tmpSinkHelper.m_DoubleClickDelegate) && (tmpSinkHelper.m_DoubleClickDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// Event OlkInfoBarEvents.MouseDown wrappers
		//
		public void add_MouseDown(OlkInfoBarEvents_MouseDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OlkInfoBarEvents_SinkHelper tmpSinkHelper = new OlkInfoBarEvents_SinkHelper();
				Int32 tmpCookie;
				// If Advise throws here after Init succeeded, the connection point and an empty
				// list stay held, and the next add reuses them.
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				tmpSinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_MouseDown(OlkInfoBarEvents_MouseDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OlkInfoBarEvents_SinkHelper tmpSinkHelper = ((OlkInfoBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						// The search runs from index 0, so the earliest added MouseDown sink with
						// an equal delegate is the one unadvised.
						if ((null != tmpSinkHelper.m_MouseDownDelegate) && (tmpSinkHelper.m_MouseDownDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// Event OlkInfoBarEvents.MouseMove wrappers
		//
		public void add_MouseMove(OlkInfoBarEvents_MouseMoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OlkInfoBarEvents_SinkHelper tmpSinkHelper = new OlkInfoBarEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				// The MouseMove sink receives MouseMove calls only through this field. Any other
				// event the source raises on this sink finds that event's field null and does
				// nothing.
				tmpSinkHelper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_MouseMove(OlkInfoBarEvents_MouseMoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OlkInfoBarEvents_SinkHelper tmpSinkHelper = ((OlkInfoBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						if ((null != tmpSinkHelper.m_MouseMoveDelegate) && (tmpSinkHelper.m_MouseMoveDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// Event OlkInfoBarEvents.MouseUp wrappers
		//
		public void add_MouseUp(OlkInfoBarEvents_MouseUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OlkInfoBarEvents_SinkHelper tmpSinkHelper = new OlkInfoBarEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				tmpSinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_MouseUp(OlkInfoBarEvents_MouseUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OlkInfoBarEvents_SinkHelper tmpSinkHelper = ((OlkInfoBarEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						// A MouseUp handler that was never added matches no sink, so the loop ends
						// without removing or unadvising anything.
						if ((null != tmpSinkHelper.m_MouseUpDelegate) && (tmpSinkHelper.m_MouseUpDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// IDisposable
		//
		public OlkInfoBarEvents_EventProvider(object container)
		{
			// The cast throws InvalidCastException at construction if container does not implement
			// IConnectionPointContainer. The connection point itself is not looked up until the
			// first add.
			m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
		}

		/// <summary>
		/// Calls Finalize and then GC.SuppressFinalize on this instance, so the garbage collector
		/// does not finalize it afterwards.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}

	}
	//OlkInfoBarEvents_EventProvider

	#endregion


	#region OutlookBarGroupsEvents_SinkHelper

	/// <summary>
	/// Class OutlookBarGroupsEvents_SinkHelper
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class OutlookBarGroupsEvents_SinkHelper : OutlookBarGroupsEvents
	{
		/// <summary>
		/// Each delegate field backs one event method below. The event provider sets exactly one of
		/// them on each sink it creates and leaves the rest null.
		/// </summary>
		public OutlookBarGroupsEvents_GroupAddEventHandler m_GroupAddDelegate = null;
		public OutlookBarGroupsEvents_BeforeGroupAddEventHandler m_BeforeGroupAddDelegate = null;
		public OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler m_BeforeGroupRemoveDelegate = null;

		/// <summary>
		/// Holds the cookie returned by Advise so the provider can Unadvise this exact sink. It
		/// stays 0 until the provider stores the cookie.
		/// </summary>
		public Int32 m_dwCookie = 0;

		/// <summary>
		/// The constructor is internal, so sinks are created inside this assembly. The provider
		/// fills in the cookie and delegate after construction.
		/// </summary>
		internal OutlookBarGroupsEvents_SinkHelper()
		{
		}

		#region OutlookBarGroupsEvents Member

		/// <summary>
		/// Implements OutlookBarGroupsEvents.GroupAdd
		/// </summary>
		public void GroupAdd(OutlookBarGroup param0)
		{
			// The COM source calls this on every advised sink, whatever event that sink was made
			// for. The null test makes sinks for other events ignore the call.
			if (null != m_GroupAddDelegate)
				m_GroupAddDelegate(param0);
		}
		/// <summary>
		/// Implements OutlookBarGroupsEvents.BeforeGroupAdd
		/// </summary>
		public void BeforeGroupAdd(ref Boolean param0)
		{
			// param0 is passed by reference, so a value the handler assigns flows back to the COM
			// caller. With no handler, the value goes back unchanged.
			if (null != m_BeforeGroupAddDelegate)
				m_BeforeGroupAddDelegate(ref param0);
		}
		/// <summary>
		/// Implements OutlookBarGroupsEvents.BeforeGroupRemove
		/// </summary>
		public void BeforeGroupRemove(OutlookBarGroup param0, ref Boolean param1)
		{
			// The group is passed through as received, while param1 goes by reference so the
			// handler's assignment reaches the caller.
			if (null != m_BeforeGroupRemoveDelegate)
				m_BeforeGroupRemoveDelegate(param0, ref param1);
		}

		#endregion
	}

	//OutlookBarGroupsEvents_SinkHelper

	#endregion

	#region OutlookBarGroupsEvents_EventProvider

	internal sealed partial class OutlookBarGroupsEvents_EventProvider : OutlookBarGroupsEvents_Event, IDisposable
	{
		//
		// Private data members
		//
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer = null;
		/// <summary>
		/// Shared by the GroupAdd, BeforeGroupAdd and BeforeGroupRemove sinks. The rule about it
		/// being null together with m_ConnectionPoint is the same as in the info bar provider.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers = null;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint = null;

		/// <summary>
		/// Works like the info bar provider's Init, but asks for this provider's own event
		/// interface ID.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
			Guid tmpGuid = new Guid(new Byte[] { 0x7B, 0x30, 0x06, 0x00,
												 0x00, 0x00, 0x00, 0x00,
												 0xC0, 0x00, 0x00, 0x00,
												 0x00, 0x00, 0x00, 0x46 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out tmpConnectionPoint);
			m_ConnectionPoint = tmpConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		//
		// Event OutlookBarGroupsEvents.GroupAdd wrappers
		//
		public void add_GroupAdd(OutlookBarGroupsEvents_GroupAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				// The first add of any of the three group events performs the lookup; later adds
				// reuse the held connection point.
				if (null == m_ConnectionPoint)
					Init();
				OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = new OutlookBarGroupsEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				tmpSinkHelper.m_GroupAddDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_GroupAdd(OutlookBarGroupsEvents_GroupAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = ((OutlookBarGroupsEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						// Only the first sink with an equal GroupAdd delegate is removed. Sinks
						// for BeforeGroupAdd or BeforeGroupRemove have this field null and are
						// skipped.
						if ((null != tmpSinkHelper.m_GroupAddDelegate) && (tmpSinkHelper.m_GroupAddDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							// A count of one before removal means no GroupAdd, BeforeGroupAdd or
							// BeforeGroupRemove sink is left, so the connection point can go.
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// Event OutlookBarGroupsEvents.BeforeGroupAdd wrappers
		//
		public void add_BeforeGroupAdd(OutlookBarGroupsEvents_BeforeGroupAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = new OutlookBarGroupsEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				// A BeforeGroupAdd handler receives its Boolean by reference through the sink, so
				// what it writes reaches the COM source.
				tmpSinkHelper.m_BeforeGroupAddDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_BeforeGroupAdd(OutlookBarGroupsEvents_BeforeGroupAddEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = ((OutlookBarGroupsEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						if ((null != tmpSinkHelper.m_BeforeGroupAddDelegate) && (tmpSinkHelper.m_BeforeGroupAddDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// Event OutlookBarGroupsEvents.BeforeGroupRemove wrappers
		//
		public void add_BeforeGroupRemove(OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null == m_ConnectionPoint)
					Init();
				OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = new OutlookBarGroupsEvents_SinkHelper();
				Int32 tmpCookie;
				m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
				tmpSinkHelper.m_dwCookie = tmpCookie;
				// After this the sink forwards only BeforeGroupRemove calls, passing the group and
				// the by-reference flag straight to the handler.
				tmpSinkHelper.m_BeforeGroupRemoveDelegate = handler;
				m_aEventSinkHelpers.Add(tmpSinkHelper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		public void remove_BeforeGroupRemove(OutlookBarGroupsEvents_BeforeGroupRemoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);
			try
			{
				if (null != m_aEventSinkHelpers)
				{
					Int32 imax = m_aEventSinkHelpers.Count;
					for (Int32 i = 0; i < imax; i++)
						{
						OutlookBarGroupsEvents_SinkHelper tmpSinkHelper = ((OutlookBarGroupsEvents_SinkHelper)(m_aEventSinkHelpers[i]));
						if ((null != tmpSinkHelper.m_BeforeGroupRemoveDelegate) && (tmpSinkHelper.m_BeforeGroupRemoveDelegate.Equals(handler) == true))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
							// When other sinks remain, the connection point and list are kept and
							// only this sink's advise connection ends.
							if (imax <= 1)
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
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}

		//
		// IDisposable
		//
		public OutlookBarGroupsEvents_EventProvider(object container)
		{
			// As in the info bar provider, the cast fails at construction for a container without
			// IConnectionPointContainer, and no connection point is looked up until an add.
			m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
		}

		public void Dispose()
		{
			// Cleanup comes before GC.SuppressFinalize, so the instance is kept from later
			// finalization only after Finalize has returned.
			Finalize();
			GC.SuppressFinalize(this);
		}

	}
	//OutlookBarGroupsEvents_EventProvider

	#endregion

	#region ItemEvents_SinkHelper

	/// <summary>
	/// Class ItemEvents_SinkHelper
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class ItemEvents_SinkHelper : ItemEvents
	{
		/// <summary>
		/// Fifteen delegate fields, one for each ItemEvents method below. Each method forwards only
		/// when its own field is non-null.
		/// </summary>
		public ItemEvents_OpenEventHandler m_OpenDelegate = null;
		public ItemEvents_CustomActionEventHandler m_CustomActionDelegate = null;
		public ItemEvents_CustomPropertyChangeEventHandler m_CustomPropertyChangeDelegate = null;
		public ItemEvents_ForwardEventHandler m_ForwardDelegate = null;
		public ItemEvents_CloseEventHandler m_CloseDelegate = null;
		public ItemEvents_PropertyChangeEventHandler m_PropertyChangeDelegate = null;
		public ItemEvents_ReadEventHandler m_ReadDelegate = null;
		public ItemEvents_ReplyEventHandler m_ReplyDelegate = null;
		public ItemEvents_ReplyAllEventHandler m_ReplyAllDelegate = null;
		public ItemEvents_SendEventHandler m_SendDelegate = null;
		public ItemEvents_WriteEventHandler m_WriteDelegate = null;
		public ItemEvents_BeforeCheckNamesEventHandler m_BeforeCheckNamesDelegate = null;
		public ItemEvents_AttachmentAddEventHandler m_AttachmentAddDelegate = null;
		public ItemEvents_AttachmentReadEventHandler m_AttachmentReadDelegate = null;
		public ItemEvents_BeforeAttachmentSaveEventHandler m_BeforeAttachmentSaveDelegate = null;

		/// <summary>
		/// Holds the Advise cookie used to unadvise this sink. It is 0 until the code that advises
		/// the sink stores the returned value.
		/// </summary>
		public Int32 m_dwCookie = 0;

		/// <summary>
		/// Creates a sink with every delegate null, so it ignores all events until a delegate field
		/// is assigned.
		/// </summary>
		internal ItemEvents_SinkHelper()
		{
		}

		#region ItemEvents Member

		/// <summary>
		/// Implements ItemEvents.Open
		/// </summary>
		public void Open(ref Boolean param0)
		{
			// param0 goes to the handler by reference, so a value it assigns is returned to the
			// COM caller. With no Open handler, it goes back unchanged.
			if (null != m_OpenDelegate)
				m_OpenDelegate(ref param0);
		}
		/// <summary>
		/// Implements ItemEvents.CustomAction
		/// </summary>
		public void CustomAction(object param0, object param1, ref Boolean param2)
		{
			// The two object arguments are passed through without conversion, and param2 is by
			// reference so the handler can change the value returned to the caller.
			if (null != m_CustomActionDelegate)
				m_CustomActionDelegate(param0, param1, ref param2);
		}
		/// <summary>
		/// Implements ItemEvents.CustomPropertyChange
		/// </summary>
		public void CustomPropertyChange(String param0)
		{
			// The property name string is handed over as received, and nothing is returned to the
			// caller.
			if (null != m_CustomPropertyChangeDelegate)
				m_CustomPropertyChangeDelegate(param0);
		}
		/// <summary>
		/// Implements ItemEvents.Forward
		/// </summary>
		public void Forward(object param0, ref Boolean param1)
		{
			if (null != m_ForwardDelegate)
				m_ForwardDelegate(param0, ref param1);
		}
		/// <summary>
		/// Implements ItemEvents.Close
		/// </summary>
		public void Close(ref Boolean param0)
		{
			if (null != m_CloseDelegate)
				m_CloseDelegate(ref param0);
		}
		/// <summary>
		/// Implements ItemEvents.PropertyChange
		/// </summary>
		public void PropertyChange(String param0)
		{
			if (null != m_PropertyChangeDelegate)
				m_PropertyChangeDelegate(param0);
		}
		/// <summary>
		/// Implements ItemEvents.Read
		/// </summary>
		public void Read()
		{
			// Read carries no arguments, so the handler only learns that the event fired.
			if (null != m_ReadDelegate)
				m_ReadDelegate();
		}
		/// <summary>
		/// Implements ItemEvents.Reply
		/// </summary>
		public void Reply(object param0, ref Boolean param1)
		{
			if (null != m_ReplyDelegate)
				m_ReplyDelegate(param0, ref param1);
		}
		/// <summary>
		/// Implements ItemEvents.ReplyAll
		/// </summary>
		public void ReplyAll(object param0, ref Boolean param1)
		{
			if (null != m_ReplyAllDelegate)
				m_ReplyAllDelegate(param0, ref param1);
		}
		/// <summary>
		/// Implements ItemEvents.Send
		/// </summary>
		public void Send(ref Boolean param0)
		{
			// With a Send handler set, the handler's write to param0 is what the COM caller sees
			// after this method returns.
			if (null != m_SendDelegate)
				m_SendDelegate(ref param0);
		}
		/// <summary>
		/// Implements ItemEvents.Write
		/// </summary>
		public void Write(ref Boolean param0)
		{
			if (null != m_WriteDelegate)
				m_WriteDelegate(ref param0);
		}
		/// <summary>
		/// Implements ItemEvents.BeforeCheckNames
		/// </summary>
		public void BeforeCheckNames(ref Boolean param0)
		{
			if (null != m_BeforeCheckNamesDelegate)
				m_BeforeCheckNamesDelegate(ref param0);
		}
		/// <summary>
		/// Implements ItemEvents.AttachmentAdd
		/// </summary>
		public void AttachmentAdd(Attachment param0)
		{
			// The Attachment object comes from the COM source and is passed to the handler as is.
			if (null != m_AttachmentAddDelegate)
				m_AttachmentAddDelegate(param0);
		}
		/// <summary>
		/// Implements ItemEvents.AttachmentRead
		/// </summary>
		public void AttachmentRead(Attachment param0)
		{
			if (null != m_AttachmentReadDelegate)
				m_AttachmentReadDelegate(param0);
		}
		/// <summary>
		/// Implements ItemEvents.BeforeAttachmentSave
		/// </summary>
		public void BeforeAttachmentSave(Attachment param0, ref Boolean param1)
		{
			// Last of the forwarders. The attachment is passed through and param1 by reference, so
			// a value the handler assigns goes back to the caller.
			if (null != m_BeforeAttachmentSaveDelegate)
				m_BeforeAttachmentSaveDelegate(param0, ref param1);
		}

		#endregion
	}

	//ItemEvents_SinkHelper

	#endregion

}
