/*
 * Bridges the COM OnUpdate event of the command bars collection to .NET delegates, with one sink
 * helper per handler. The first add finds the connection point through the container from the
 * constructor and creates the helper list, and each add advises a new helper and keeps its cookie.
 * Remove unadvises the first matching helper. When the list empties, it releases the connection
 * point so that a later add reconnects.
 */
using System;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Microsoft.Office.Core
{
	internal sealed partial class _CommandBarsEvents_EventProvider : _CommandBarsEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;
		private ArrayList m_aEventSinkHelpers;
		private IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			IConnectionPoint tempIConnectionPoint = null;
			// Init runs only while m_ConnectionPoint is null, so the list is recreated exactly
			// when a new connection is made.
			Guid tempGuid = new Guid(new byte[] { 0x52, 3, 12, 0, 0, 0, 0, 0, 0xC0, 0, 0, 0, 0, 0, 0, 70 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempIConnectionPoint);
			m_ConnectionPoint = tempIConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_OnUpdate(_CommandBarsEvents_OnUpdateEventHandler value)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				
				_CommandBarsEvents_SinkHelper tempSinkHelper = new _CommandBarsEvents_SinkHelper();
				Int32 cookie;
				m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
				tempSinkHelper.m_dwCookie = cookie;
				tempSinkHelper.m_OnUpdateDelegate = value;
				m_aEventSinkHelpers.Add(tempSinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		public void remove_OnUpdate(_CommandBarsEvents_OnUpdateEventHandler value)
		{
			Monitor.Enter(this);

			try
			{
				// If no handler was ever added, or after the last one is removed, the list is null
				// and remove does nothing.
				if (m_aEventSinkHelpers != null)
				{
					Int32 sinkCount = m_aEventSinkHelpers.Count;
					Int32 index = 0;
					if (0 < sinkCount)
					{
						do
						{
							_CommandBarsEvents_SinkHelper tempSinkHelper = (_CommandBarsEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (tempSinkHelper.m_OnUpdateDelegate != null && tempSinkHelper.m_OnUpdateDelegate.Equals(value) == true)
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
								
								// sinkCount holds the count before RemoveAt, so a value of 1 means
								// the list is now empty. The connection point is then released,
								// and the next add runs Init again.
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

		public _CommandBarsEvents_EventProvider(Object connectionPointContainer)
		{
			// The cast throws if the object isn't a connection point container; no connection is
			// made until the first add.
			m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
		}

		public void Dispose()
		{
			// Finalize runs here directly, and SuppressFinalize then keeps the collector from
			// running it again for this object.
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
