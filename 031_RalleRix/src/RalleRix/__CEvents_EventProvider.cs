// --------------------------------------------------
// Implementation of class __CEvents_EventProvider
// --------------------------------------------------
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace RalleRix
{

/// <summary>
/// Lets .NET handlers subscribe to RaisingEvent and CanExecuteAction on a COM object. Each handler
/// gets its own sink, advised on one shared connection point that is found lazily on the first add
/// and released after the last remove.
/// </summary>
internal sealed class __CEvents_EventProvider 
: __CEvents_Event
, IDisposable
{
	private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
	/// <summary>
	/// One sink per attached handler of either event; null before the first add and again after the
	/// last remove.
	/// </summary>
	private ArrayList m_aEventSinkHelpers;
	private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
	/// <summary>
	/// Looks up the connection point for the fixed interface ID and starts an empty sink list; it
	/// runs again on the next add after a release.
	/// </summary>
	private void Init()
	{
		System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
		Guid iid = new Guid(new byte[]{0x60,0x4f,0xa2,0x1e,0x55,0x2f,0x9,0x4d,0x98,0xf9,0x84,0xa4,0xa6,0xcb,0xa4,0x50});
		m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint );
		m_ConnectionPoint = connectionPoint;
		m_aEventSinkHelpers = new ArrayList();
	}
	public void add_RaisingEvent( __CEvents_RaisingEventEventHandler handler )
	{
		// Locking on the instance keeps the list and the connection point changing together.
		System.Threading.Monitor.Enter(this);
		try
		{
			if(m_ConnectionPoint == null)
				Init();
			__CEvents_SinkHelper helper = new __CEvents_SinkHelper();
			int pdwCookie = 0;
			// If Advise throws, the finally still releases the lock and no helper is recorded.
			m_ConnectionPoint.Advise(helper, out pdwCookie );
			// The cookie lets remove Unadvise exactly this sink.
			helper.m_dwCookie = pdwCookie;
			helper.m_RaisingEventDelegate = handler;
			m_aEventSinkHelpers.Add(helper);
		}
		finally
		{
			System.Threading.Monitor.Exit(this);
		}
	}
	public void remove_RaisingEvent( __CEvents_RaisingEventEventHandler handler )
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			if( m_aEventSinkHelpers != null )
			{
				// len is the count before removal, so len <= 1 means the sink just removed was the
				// last one.
				int len = m_aEventSinkHelpers.Count;
				for(int i = 0; i < len; i++)
				{
					__CEvents_SinkHelper helper = (__CEvents_SinkHelper)m_aEventSinkHelpers[i];
					// Delegate equality compares target and method. Only the first match is
					// removed, and no match changes nothing.
					if( helper.m_RaisingEventDelegate != null && helper.m_RaisingEventDelegate.Equals(handler) )
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						// With no sinks left, the connection point is released and both fields are
						// cleared, so a later add reruns Init.
						if(len <= 1)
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
			System.Threading.Monitor.Exit(this);
		}
	}
	public void add_CanExecuteAction( __CEvents_CanExecuteActionEventHandler handler )
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			if(m_ConnectionPoint == null)
				Init();
			__CEvents_SinkHelper helper = new __CEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(helper, out pdwCookie );
			helper.m_dwCookie = pdwCookie;
			helper.m_CanExecuteActionDelegate = handler;
			m_aEventSinkHelpers.Add(helper);
		}
		finally
		{
			System.Threading.Monitor.Exit(this);
		}
	}
	/// <summary>
	/// Sinks for RaisingEvent also count toward len, so the connection point stays as long as any
	/// sink of either kind remains.
	/// </summary>
	public void remove_CanExecuteAction( __CEvents_CanExecuteActionEventHandler handler )
	{
		System.Threading.Monitor.Enter(this);
		try
		{
			if( m_aEventSinkHelpers != null )
			{
				int len = m_aEventSinkHelpers.Count;
				for(int i = 0; i < len; i++)
				{
					__CEvents_SinkHelper helper = (__CEvents_SinkHelper)m_aEventSinkHelpers[i];
					if( helper.m_CanExecuteActionDelegate != null && helper.m_CanExecuteActionDelegate.Equals(handler) )
					{
						m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
						if(len <= 1)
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
			System.Threading.Monitor.Exit(this);
		}
	}
	public __CEvents_EventProvider(object container)
	{
		// The cast throws InvalidCastException unless container implements
		// IConnectionPointContainer.
		m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
	}
	public void Dispose()
	{
		// The connection point and the sink list are passed by reference, so the callee can clear
		// these fields.
		global::RalleRix.EventProviderSinks.Release(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers);
		System.GC.SuppressFinalize(this);
	}
        /// <summary>
        /// Explicit interface events route += and -= through the add_ and remove_ methods.
        /// </summary>
        event __CEvents_RaisingEventEventHandler __CEvents_Event.RaisingEvent { add { add_RaisingEvent(value); } remove { remove_RaisingEvent(value); } }
        event __CEvents_CanExecuteActionEventHandler __CEvents_Event.CanExecuteAction { add { add_CanExecuteAction(value); } remove { remove_CanExecuteAction(value); } }
}
}
