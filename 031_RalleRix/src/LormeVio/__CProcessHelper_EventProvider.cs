/*
 * Exposes four COM process notifications (ProcessCreated, ProcessTerminated, OperationCancelled,
 * ProcessFound) as .NET events, giving each subscribed handler its own sink registered on one
 * shared connection point. Every add accessor locks the provider, calls Init if no point is held,
 * creates a sink, advises it, and stores the returned cookie and the handler in the sink before
 * adding it to the list. Every remove accessor locks the provider, finds the first listed sink
 * whose delegate for that event equals the handler, takes it off the list and unadvises its
 * cookie. When that sink was the only one, the point is released and both fields go back to null.
 */
using System;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

namespace LormeVio
{
	
	internal sealed class __CProcessHelper_EventProvider : __CProcessHelper_Event, IDisposable
	{
	
		/// <summary>
		/// Source of the connection point; stored by the constructor and read only by Init.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// One sink per subscription across all four events; a sink is found on removal by the one
		/// delegate field set in it.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Null until Init runs and again after the last sink is removed; add accessors test this
		/// field to decide whether to call Init.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

	
		private void Init ()
		{
			IConnectionPoint tempConnectionPoint = null;
			// Interface ID of the outgoing interface requested from the container; the bytes are
			// used as given.
			Guid tmpGUID = new Guid(new byte[] {40, 209, 3, 121, 14, 91, 185, 79, 174, 236, 88, 225, 45, 228, 22, 148 });
	
			this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpGUID, out tempConnectionPoint);
			this.m_ConnectionPoint = tempConnectionPoint;
			// A fresh list is created on each Init, so sinks listed before a release are not
			// carried over.
			this.m_aEventSinkHelpers = new ArrayList();
		}
		
		
		public event __CProcessHelper_ProcessCreatedEventHandler ProcessCreated
		{
			add
			{
				// Locking on the instance serializes every add and remove of all four events,
				// since they share the point and the list.
				System.Threading.Monitor.Enter(this);
				try
				{
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CProcessHelper_SinkHelper tempEventSinkHelper = new __CProcessHelper_SinkHelper();
					int tempCookie = 0;
					// The sink is advised before its delegate is set, so a call that arrives in
					// between finds a null delegate and is ignored by the sink.
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					// Only this event's field is set; the sink's other three delegates stay null,
					// so it relays ProcessCreated alone.
					tempEventSinkHelper.m_ProcessCreatedDelegate = value;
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
					// A null list means nothing is subscribed, so removing an unknown handler, or
					// removing before any add, does nothing.
					if (this.m_aEventSinkHelpers != null)
					{
						// Count before removal; a value of 1 marks the last sink. Example: with
						// three sinks, removing one sees 3 and keeps the point; the third removal
						// sees 1 and releases it.
						int tempctEventSinkHelpers = this.m_aEventSinkHelpers.Count;
						for (int eventSinkCount = 0; eventSinkCount < tempctEventSinkHelpers; eventSinkCount ++) 
						{
							__CProcessHelper_SinkHelper tempEventSinkHelper = (__CProcessHelper_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							// Sinks of other events have this field null and are skipped, so a
							// handler can only be removed from the event it was added to.
							if (tempEventSinkHelper.m_ProcessCreatedDelegate != null && (tempEventSinkHelper.m_ProcessCreatedDelegate.Equals(value)))
							{
								// The sink leaves the list before Unadvise, so if Unadvise throws
								// the sink is already unlisted.
								this.m_aEventSinkHelpers.RemoveAt(eventSinkCount);
								this.m_ConnectionPoint.Unadvise(tempEventSinkHelper.m_dwCookie);
		
								if (tempctEventSinkHelpers <= 1)
								{
									// Releases the runtime callable wrapper's reference to the
									// point; the fields are nulled so the next add runs Init.
									Marshal.ReleaseComObject(this.m_ConnectionPoint);
									this.m_ConnectionPoint = null;
									this.m_aEventSinkHelpers = null;
								}
								// One match per call; the loop bound is stale once the list has
								// shrunk.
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
		
		
		public event __CProcessHelper_ProcessTerminatedEventHandler ProcessTerminated
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					// Same sequence as ProcessCreated, but the sink relays only ProcessTerminated.
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CProcessHelper_SinkHelper tempEventSinkHelper = new __CProcessHelper_SinkHelper();
					int tempCookie = 0;
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					tempEventSinkHelper.m_ProcessTerminatedDelegate = value;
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
							__CProcessHelper_SinkHelper tempEventSinkHelper = (__CProcessHelper_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							if (tempEventSinkHelper.m_ProcessTerminatedDelegate != null && (tempEventSinkHelper.m_ProcessTerminatedDelegate.Equals(value)))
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
		
		
		public event __CProcessHelper_OperationCancelledEventHandler OperationCancelled
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					// Same sequence again; the sink's OperationCancelled delegate is the only one
					// set.
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CProcessHelper_SinkHelper tempEventSinkHelper = new __CProcessHelper_SinkHelper();
					int tempCookie = 0;
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					tempEventSinkHelper.m_OperationCancelledDelegate = value;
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
							__CProcessHelper_SinkHelper tempEventSinkHelper = (__CProcessHelper_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							if (tempEventSinkHelper.m_OperationCancelledDelegate != null && (tempEventSinkHelper.m_OperationCancelledDelegate.Equals(value)))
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
		
		
		public event __CProcessHelper_ProcessFoundEventHandler ProcessFound
		{
			add
			{
				System.Threading.Monitor.Enter(this);
				try
				{
					// Same sequence again; only the ProcessFound delegate is set in the new sink.
					if (this.m_ConnectionPoint == null) {this.Init();}
	
					__CProcessHelper_SinkHelper tempEventSinkHelper = new __CProcessHelper_SinkHelper();
					int tempCookie = 0;
					this.m_ConnectionPoint.Advise(tempEventSinkHelper, out tempCookie);
					tempEventSinkHelper.m_dwCookie = tempCookie;
					tempEventSinkHelper.m_ProcessFoundDelegate = value;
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
							__CProcessHelper_SinkHelper tempEventSinkHelper = (__CProcessHelper_SinkHelper)this.m_aEventSinkHelpers[eventSinkCount];
							if (tempEventSinkHelper.m_ProcessFoundDelegate != null && (tempEventSinkHelper.m_ProcessFoundDelegate.Equals(value)))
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
		
		
		public __CProcessHelper_EventProvider (object param0)
		{
			// The cast throws if the object does not implement IConnectionPointContainer, before
			// any event can be used.
			this.m_ConnectionPointContainer = (IConnectionPointContainer)param0;
		}
		
		#region IDisposable Support
		public void Dispose()
		{
			// Hands both fields by reference to the shared release routine so it can clear them,
			// then suppresses finalization.
			global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
			GC.SuppressFinalize(this);
		}
		#endregion
	}
}
