/*
 * Lets managed handlers subscribe to the explorer COM events by managing one COM connection point
 * on the container object given to the constructor. Each add_ method calls Init lazily to find the
 * connection point and create the list. It then makes a new ExplorerEvents_SinkHelper, advises it
 * to get a cookie, stores the cookie and handler on that sink, and appends it to a shared list.
 * Each remove_ method finds the first sink holding an equal handler for its event, drops it and
 * unadvises its cookie. When that was the last sink, it releases the connection point and clears
 * both fields so the next add starts over. All adds and removes lock on the instance.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
using Microsoft.Office.Interop.Outlook;

namespace Microsoft.Office.Interop.Outlook
{
	internal sealed partial class ExplorerEvents_EventProvider : ExplorerEvents_Event, IDisposable
	{
		/// <summary>
		/// COM object from the constructor; Init asks it for the connection point of the event
		/// interface.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink per added handler, in add order, shared by all events of this provider; null
		/// before the first add and again after the last sink is removed, which is why the remove_
		/// methods test it for null.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null means no connection is set up yet; each add_ method tests it to decide whether Init
		/// must run first.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs under the caller's instance lock before any Advise; it sets the connection point
		/// and a fresh empty list together, so an add after a full teardown starts from an empty
		/// list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint result = null;
			// The 16 bytes give the interface ID passed to FindConnectionPoint; if the container
			// exposes no connection point for it, that call fails and no sink is advised.
			Guid riid = new Guid(new byte[16]
			{
				79,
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
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out result);
			m_ConnectionPoint = result;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Each call advises a separate sink, so adding the same handler twice makes two
		/// connections and two list entries, and undoing it takes two removes.
		/// </summary>
		public void add_Activate(ExplorerEvents_ActivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				// Advise runs before the handler is stored and the sink is listed, so if it
				// throws, the list is unchanged; the cookie it returns is what Unadvise needs
				// later.
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_ActivateDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Scans from the start for the first sink whose Activate slot equals the handler; sinks
		/// added for other events hold null there and are skipped. An unknown handler, or a call
		/// when the list is null, changes nothing.
		/// </summary>
		public void remove_Activate(ExplorerEvents_ActivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					// count is read before RemoveAt, so it still includes the sink being removed;
					// the loop breaks right after a removal, so the shifted indexes are never
					// read.
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_ActivateDelegate != null && eventSinkHelper.m_ActivateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(eventSinkHelper.m_dwCookie);
							// A count of 1 means the removed sink was the only one. Example: with
							// an Activate sink and a Close sink listed, removing Activate sees
							// count 2 and keeps the connection point; removing Close then sees
							// count 1 and releases it.
							if (count <= 1)
							{
								// Clearing both fields returns the provider to its starting state,
								// so the next add_ call runs Init again.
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
		/// Same path as add_Activate, but only the FolderSwitch slot is set on the new sink.
		/// </summary>
		public void add_FolderSwitch(ExplorerEvents_FolderSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_FolderSwitchDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Matches only on the FolderSwitch slot, so a handler object also added for another event
		/// keeps that other subscription.
		/// </summary>
		public void remove_FolderSwitch(ExplorerEvents_FolderSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_FolderSwitchDelegate != null && eventSinkHelper.m_FolderSwitchDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Shares the one connection point and list with every other event here; the total list
		/// count, not a per-event count, decides when teardown happens.
		/// </summary>
		public void add_BeforeFolderSwitch(ExplorerEvents_BeforeFolderSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_BeforeFolderSwitchDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Removing the last BeforeFolderSwitch handler keeps the connection point open while sinks
		/// for any other event remain listed.
		/// </summary>
		public void remove_BeforeFolderSwitch(ExplorerEvents_BeforeFolderSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_BeforeFolderSwitchDelegate != null && eventSinkHelper.m_BeforeFolderSwitchDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The instance lock covers the null check and Init, so two first subscribers on different
		/// threads cannot both run Init.
		/// </summary>
		public void add_ViewSwitch(ExplorerEvents_ViewSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_ViewSwitchDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Delegate Equals compares target and method list, so a different delegate instance
		/// wrapping the same method on the same object still matches.
		/// </summary>
		public void remove_ViewSwitch(ExplorerEvents_ViewSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_ViewSwitchDelegate != null && eventSinkHelper.m_ViewSwitchDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// A null handler is still advised and listed; its sink then holds a null BeforeViewSwitch
		/// slot, which every remove_ method skips, so it is never matched.
		/// </summary>
		public void add_BeforeViewSwitch(ExplorerEvents_BeforeViewSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_BeforeViewSwitchDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Unadvise uses the cookie stored on the matched sink at add time, so only that sink's
		/// connection ends.
		/// </summary>
		public void remove_BeforeViewSwitch(ExplorerEvents_BeforeViewSwitchEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_BeforeViewSwitchDelegate != null && eventSinkHelper.m_BeforeViewSwitchDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Monitor.Exit sits in finally, so an exception from Init or Advise still releases the
		/// lock.
		/// </summary>
		public void add_Deactivate(ExplorerEvents_DeactivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_DeactivateDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// After a teardown the list is null, so a further remove stops at the null check and never
		/// touches the released connection point.
		/// </summary>
		public void remove_Deactivate(ExplorerEvents_DeactivateEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_DeactivateDelegate != null && eventSinkHelper.m_DeactivateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Follows the same path as the other add_ methods, with only the SelectionChange slot set.
		/// </summary>
		public void add_SelectionChange(ExplorerEvents_SelectionChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_SelectionChangeDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Only the first equal SelectionChange handler is removed per call; later duplicates stay
		/// advised.
		/// </summary>
		public void remove_SelectionChange(ExplorerEvents_SelectionChangeEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_SelectionChangeDelegate != null && eventSinkHelper.m_SelectionChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same add path, with only the Close slot set on the new sink.
		/// </summary>
		public void add_Close(ExplorerEvents_CloseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				ExplorerEvents_SinkHelper sinkObject = new ExplorerEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkObject, out pdwCookie);
				sinkObject.m_dwCookie = pdwCookie;
				sinkObject.m_CloseDelegate = handler;
				m_aEventSinkHelpers.Add(sinkObject);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// Same search, unadvise and last-sink teardown as the other remove_ methods, keyed on the
		/// Close slot.
		/// </summary>
		public void remove_Close(ExplorerEvents_CloseEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for (int i = 0; i < count; i++)
					{
						ExplorerEvents_SinkHelper eventSinkHelper = (ExplorerEvents_SinkHelper)m_aEventSinkHelpers[i];
						if (eventSinkHelper.m_CloseDelegate != null && eventSinkHelper.m_CloseDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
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
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// The cast throws InvalidCastException if container does not implement
		/// IConnectionPointContainer; no connection work happens until the first add.
		/// </summary>
		public ExplorerEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		/// <summary>
		/// Calls GC.SuppressFinalize and nothing else; connections are ended through the remove_
		/// methods.
		/// </summary>
		public void Dispose()
		{
			GC.SuppressFinalize(this);
		}
	}
}
