/*
 * Bridges two COM custom task pane events, visible state change and dock position state change, to
 * .NET delegates. Both events share one connection point, one helper list and one lock. Each add
 * advises a new sink helper that carries only that event's delegate, so a pane with handlers for
 * both events has one helper per handler. A remove searches only its own event's delegate field,
 * and the shared connection is released only when the list as a whole becomes empty.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Core
{
	internal sealed partial class _CustomTaskPaneEvents_EventProvider : _CustomTaskPaneEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds helpers of both events; its total count decides when the shared connection is
		/// dropped.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint tempIConnectionPoint = null;
			Guid tempGuid = new Guid(new byte[] { 60, 3, 12, 0, 0, 0, 0, 0, 0xC0, 0, 0, 0, 0, 0, 0, 70 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempIConnectionPoint);
			m_ConnectionPoint = tempIConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_VisibleStateChange(_CustomTaskPaneEvents_VisibleStateChangeEventHandler subscriber)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				_CustomTaskPaneEvents_SinkHelper tempSinkHelper = new _CustomTaskPaneEvents_SinkHelper();
				Int32 cookie;
				// Advise comes before the delegate is stored, so an event fired in between sees a
				// null delegate and is skipped by the helper.
				m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
				tempSinkHelper.m_dwCookie = cookie;
				tempSinkHelper.m_VisibleStateChangeDelegate = subscriber;
				m_aEventSinkHelpers.Add(tempSinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_VisibleStateChange(_CustomTaskPaneEvents_VisibleStateChangeEventHandler subscriber)
		{
			Monitor.Enter(this);

			try
			{
				if (m_aEventSinkHelpers != null)
				{
					Int32 sinkCount = m_aEventSinkHelpers.Count;
					Int32 index = 0;
					if (0 < sinkCount)
					{
						do
						{
							_CustomTaskPaneEvents_SinkHelper tempSinkHelper = (_CustomTaskPaneEvents_SinkHelper)m_aEventSinkHelpers[index];
							// The null check skips helpers created for the dock event, whose
							// VisibleStateChange delegate stays null.
							if (tempSinkHelper.m_VisibleStateChangeDelegate != null && tempSinkHelper.m_VisibleStateChangeDelegate.Equals(subscriber) == true)
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
								
								// sinkCount holds the count before RemoveAt. This releases the
								// connection point once the last helper of either event is gone,
								// and the next add reconnects through Init.
								if (sinkCount <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
							index++;
						}
						while (index < sinkCount);
					}

				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void add_DockPositionStateChange(_CustomTaskPaneEvents_DockPositionStateChangeEventHandler subscriber)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				// Same sequence as the visible-state add; the new helper's VisibleStateChange
				// delegate stays null.
				_CustomTaskPaneEvents_SinkHelper tempSinkHelper = new _CustomTaskPaneEvents_SinkHelper();
				Int32 cookie;
				m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
				tempSinkHelper.m_dwCookie = cookie;
				tempSinkHelper.m_DockPositionStateChangeDelegate = subscriber;
				m_aEventSinkHelpers.Add(tempSinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_DockPositionStateChange(_CustomTaskPaneEvents_DockPositionStateChangeEventHandler subscriber)
		{
			Monitor.Enter(this);

			try
			{
				if (m_aEventSinkHelpers != null)
				{
					Int32 sinkCount = m_aEventSinkHelpers.Count;
					Int32 index = 0;
					if (0 < sinkCount)
					{
						do
						{
							_CustomTaskPaneEvents_SinkHelper tempSinkHelper = (_CustomTaskPaneEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (tempSinkHelper.m_DockPositionStateChangeDelegate != null && tempSinkHelper.m_DockPositionStateChangeDelegate.Equals(subscriber) == true)
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
								
								// Example: one visible handler and one dock handler give sinkCount
								// 2; removing the dock handler leaves 1 helper and keeps the
								// connection point open for the visible handler.
								if (sinkCount <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								
								break;
							}
							index++;
						}
						while (index < sinkCount);
					}

				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public _CustomTaskPaneEvents_EventProvider(Object connectionPointContainer)
		{
			// Stores the container only; Init looks up the connection point on the first add of
			// either event.
			m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
