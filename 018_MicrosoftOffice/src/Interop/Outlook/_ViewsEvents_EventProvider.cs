/*
 * Connects .NET delegates to the two events ViewAdd and ViewRemove of a COM event source. Each
 * add_* call advises a new _ViewsEvents_SinkHelper, stores its cookie and handler, and appends it
 * to a list. Each remove_* call unadvises the first sink holding an equal delegate for that event.
 * All calls lock on the provider. The connection point is looked up on the first add and released,
 * with the list, when the last sink is removed.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
using System.Threading;

namespace Microsoft.Office.Interop.Outlook
{
	internal sealed partial class _ViewsEvents_EventProvider : _ViewsEvents_Event, IDisposable
	{
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Finds the connection point for the id built from the 16-byte array and starts an empty
		/// sink list. It runs on the first add and after the last remove reset both fields.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
			Guid riid = new Guid(new byte[] { 165, 48, 6, 0, 0,
				0, 0, 0, 192, 0, 0, 0,
				0, 0, 0, 70 });
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out pCP);
			m_ConnectionPoint = pCP;
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Every call advises its own sink, so one handler added twice runs twice per ViewAdd.
		/// </summary>
		public void add_ViewAdd(_ViewsEvents_ViewAddEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ViewsEvents_SinkHelper sinkHelper = new _ViewsEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ViewAddDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// This removes the first sink whose ViewAdd delegate equals handler, one per call. If no
		/// sink matches, it returns without changes.
		/// </summary>
		public void remove_ViewAdd(_ViewsEvents_ViewAddEventHandler handler)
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
					_ViewsEvents_SinkHelper sinkHelper = (_ViewsEvents_SinkHelper)m_aEventSinkHelpers[index];
					// Sinks made by add_ViewRemove have a null ViewAdd field and are skipped.
					if (sinkHelper.m_ViewAddDelegate != null && sinkHelper.m_ViewAddDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				_ViewsEvents_SinkHelper removedSinkHelper = (_ViewsEvents_SinkHelper)m_aEventSinkHelpers[index];
				m_aEventSinkHelpers.RemoveAt(index);
				m_ConnectionPoint.Unadvise(removedSinkHelper.m_dwCookie);
				// count is the size before RemoveAt. So 1 means the list just emptied, and the
				// next add must run Init again.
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

		public void add_ViewRemove(_ViewsEvents_ViewRemoveEventHandler handler)
		{
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ViewsEvents_SinkHelper sinkHelper = new _ViewsEvents_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out pdwCookie);
				sinkHelper.m_dwCookie = pdwCookie;
				sinkHelper.m_ViewRemoveDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

		/// <summary>
		/// This works like remove_ViewAdd but compares the ViewRemove field.
		/// </summary>
		public void remove_ViewRemove(_ViewsEvents_ViewRemoveEventHandler handler)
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
					_ViewsEvents_SinkHelper sinkHelper = (_ViewsEvents_SinkHelper)m_aEventSinkHelpers[index];
					if (sinkHelper.m_ViewRemoveDelegate != null && sinkHelper.m_ViewRemoveDelegate.Equals(handler))
					{
						break;
					}
					index++;
					if (index >= count)
					{
						return;
					}
				}

				_ViewsEvents_SinkHelper removedSinkHelper = (_ViewsEvents_SinkHelper)m_aEventSinkHelpers[index];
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

		public _ViewsEvents_EventProvider(object container)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
		}

		/// <summary>
		/// Runs Finalize directly, then suppresses the runtime's later finalizer call.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
