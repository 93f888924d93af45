/*
 * Adapts a COM connection point to the .NET events ItemClick and Popup by giving each added
 * handler its own sink object, registered with Advise on a connection point taken from the
 * container passed to the constructor. The connection point and the sink list are created together
 * by Init on the first add, and both are dropped when the last sink is removed, so a later add
 * looks the point up again. Removing a handler finds its sink by delegate equality and calls
 * Unadvise with the cookie stored in that sink. Every add and remove runs under a lock on the
 * provider instance, so the two fields are never changed by two threads at once.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

namespace LormeVio
{
	
	internal sealed class __CMenuItems_EventProvider : __CMenuItems_Event, IDisposable
	{
	
		/// <summary>
		/// Set only by the constructor; Init asks it for the connection point each time the point
		/// has been dropped.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink per subscribed handler, in subscription order; null before the first add
		/// and after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

	
		private void Init ()
		{
			IConnectionPoint tempConnectionPoint = null;
			// Interface ID of the outgoing interface whose connection point is requested; the
			// bytes are used exactly as given.
			Guid tmpGUID = new Guid(new byte[] {88, 156, 217, 29, 170, 154, 79, 64, 162, 61, 190, 211, 211, 183, 126, 31 });
	
			this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tempConnectionPoint);
			this.m_ConnectionPoint = tempConnectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}
		
		
		public event __CMenuItems_ItemClickEventHandler ItemClick
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					// Runs on the first add and again on any add after the last handler was
					// removed.
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CMenuItems_SinkHelper tempEventSinkHelper = new __CMenuItems_SinkHelper();
					int tempCookie = 0;
					// Advise returns the cookie that Unadvise needs later; if Advise throws, the
					// sink never reaches the list.
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					tempEventSinkHelper.m_ItemClickDelegate = value;
					this.m_aEventSinkHelpers.Add(tempEventSinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				Monitor.Enter(this);
				try
				{
					if (this.m_aEventSinkHelpers != null)
					{
						// The count is read before removal, so 1 means this is the last sink. With
						// sinks [A, B], removing A sees 2 and keeps the point; removing B then
						// sees 1 and releases it.
						int tempctEventSinkHelpers = this.m_aEventSinkHelpers.Count;
						for (int eventSinkCount = 0; eventSinkCount < tempctEventSinkHelpers; eventSinkCount ++) 
						{
							__CMenuItems_SinkHelper tempEventSinkHelper = (__CMenuItems_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							// Delegate Equals compares target and method, so a handler added twice
							// has two sinks and one remove drops only the first.
							if (tempEventSinkHelper.m_ItemClickDelegate != null && (tempEventSinkHelper.m_ItemClickDelegate.Equals(value)))
							{
								this.m_aEventSinkHelpers.RemoveAt(eventSinkCount);
								this.m_ConnectionPoint.Unadvise(tempEventSinkHelper.m_dwCookie);
		
								if (tempctEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								// Stops after one match because the list has shrunk and the saved
								// count is stale.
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
		}
		
		
		public event __CMenuItems_PopupEventHandler Popup
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CMenuItems_SinkHelper tempEventSinkHelper = new __CMenuItems_SinkHelper();
					int tempCookie = 0;
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					tempEventSinkHelper.m_PopupDelegate = value;
					this.m_aEventSinkHelpers.Add(tempEventSinkHelper);
				}
				finally
				{
					System.Threading.Monitor.Exit(this);
				}
			}
			remove
			{
				Monitor.Enter(this);
				try
				{
					if (this.m_aEventSinkHelpers != null)
					{
						int tempctEventSinkHelpers = this.m_aEventSinkHelpers.Count;
						for (int eventSinkCount = 0; eventSinkCount < tempctEventSinkHelpers; eventSinkCount ++) 
						{
							__CMenuItems_SinkHelper tempEventSinkHelper = (__CMenuItems_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							if (tempEventSinkHelper.m_PopupDelegate != null && (tempEventSinkHelper.m_PopupDelegate.Equals(value)))
							{
								this.m_aEventSinkHelpers.RemoveAt(eventSinkCount);
								this.m_ConnectionPoint.Unadvise(tempEventSinkHelper.m_dwCookie);
		
								if (tempctEventSinkHelpers <= 1)
								{
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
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
		}
		
		
		public __CMenuItems_EventProvider (object param0)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)param0;
		}
		
		#region IDisposable Support
		/// <summary>
		/// Passes both fields by reference so the shared release routine can clear them, then
		/// suppresses finalization.
		/// </summary>
		public void Dispose()
		{
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GC.SuppressFinalize(this);
		}
		#endregion
	}
}
