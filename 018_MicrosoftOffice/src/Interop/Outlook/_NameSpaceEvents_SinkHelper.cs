/*
 * Connects managed handlers to the COM events of a namespace object, which carry an
 * options-pages-add call and an autodiscover-complete call. The provider finds the connection
 * point on the first add and gives each handler its own sink, advised separately and stored with
 * its cookie. A remove unadvises the first sink whose matching delegate equals the one given, and
 * when that sink was the last, the provider releases the connection point and drops the list.
 * Because the sinks live in one shared list, handlers of both kinds count toward keeping the
 * connection point alive.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
	[TypeLibType(TypeLibTypeFlags.FHidden)] 
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class NameSpaceEvents_SinkHelper : NameSpaceEvents 
	{
		/// <summary>
		/// Receives the property pages and folder objects exactly as the COM caller passed them.
		/// The sink neither keeps nor releases them.
		/// </summary>
		public NameSpaceEvents_OptionsPagesAddEventHandler m_OptionsPagesAddDelegate;

		public NameSpaceEvents_AutoDiscoverCompleteEventHandler m_AutoDiscoverCompleteDelegate;

		/// <summary>
		/// Zero until the provider stores the value that Advise returned for this sink.
		/// </summary>
		public int m_dwCookie;

		public void OptionsPagesAdd( PropertyPages param0, MAPIFolder param1 )
		{
			if (m_OptionsPagesAddDelegate != null)
				m_OptionsPagesAddDelegate( param0, param1 );


			return;
		}

		public void AutoDiscoverComplete( )
		{
			if (m_AutoDiscoverCompleteDelegate != null)
				m_AutoDiscoverCompleteDelegate( );

			return;
		}

		
		/// <summary>
		/// Internal construction keeps sink creation inside the assembly. The provider assigns one
		/// delegate and the cookie afterwards.
		/// </summary>
		internal NameSpaceEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OptionsPagesAddDelegate = null;
			m_AutoDiscoverCompleteDelegate = null;
		}
	}


	#region _NameSpaceEvents Event class

	/// <summary>
	///  Event registration service helper class
	/// </summary>
	internal sealed partial class NameSpaceEvents_EventProvider : NameSpaceEvents_Event, IDisposable 
	{
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds sinks for both event kinds together, so its count covers every handler of either
		/// kind.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Only reached when the connection point is null. It looks the point up by the interface
		/// id and starts an empty sink list, so any sinks from before a release are not carried
		/// over.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint lv_ConnectionPoint = null;

			// Hard-coded _NameSpaceEvents GUID value
			System.Guid IID__NameSpaceEvents = new System.Guid( 0x0006308c, 0x0000, 0x0000, 0xc0, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x46 );

			m_ConnectionPointContainer.FindConnectionPoint(ref IID__NameSpaceEvents, out lv_ConnectionPoint);

			m_ConnectionPoint = lv_ConnectionPoint;

			m_aEventSinkHelpers = new System.Collections.ArrayList();

		}

		public void add_OptionsPagesAdd(NameSpaceEvents_OptionsPagesAddEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				NameSpaceEvents_SinkHelper lv_EventSink = new NameSpaceEvents_SinkHelper();

				int dwCookie = 0;
				// If Advise fails, the exception leaves the method before the sink is listed, so
				// the list only ever holds advised sinks.
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_OptionsPagesAddDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// With no list, meaning nothing has been added since the last release, the method returns
		/// without touching the connection point.
		/// </summary>
		public void remove_OptionsPagesAdd(NameSpaceEvents_OptionsPagesAddEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					// c counts sinks of both kinds. Removing an OptionsPagesAdd handler while an
					// AutoDiscoverComplete handler is still listed gives c = 2, so the connection
					// point is kept.
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						NameSpaceEvents_SinkHelper lv_EventSink = ( NameSpaceEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_OptionsPagesAddDelegate && lv_EventSink.m_OptionsPagesAddDelegate.Equals(pDelegate))
						{
							m_aEventSinkHelpers.RemoveAt(i);

							// The sink leaves the list before Unadvise runs, using the cookie
							// stored on it when it was added.
							m_ConnectionPoint.Unadvise(lv_EventSink.m_dwCookie);

							// If we have removed the last event then free the ConnectionPoint
							if (c <= 1) 
							{
					
								// Reached only after the single remaining sink is removed; nulling
								// both fields makes the next add look the point up again.
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); 

								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
		}


		/// <summary>
		/// A new sink is advised for each call, even if an equal delegate was already added.
		/// </summary>
		public void add_AutoDiscoverComplete(NameSpaceEvents_AutoDiscoverCompleteEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				NameSpaceEvents_SinkHelper lv_EventSink = new NameSpaceEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_AutoDiscoverCompleteDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Checks only the AutoDiscoverComplete field, so OptionsPagesAdd sinks are never removed
		/// here.
		/// </summary>
		public void remove_AutoDiscoverComplete(NameSpaceEvents_AutoDiscoverCompleteEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						NameSpaceEvents_SinkHelper lv_EventSink = ( NameSpaceEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_AutoDiscoverCompleteDelegate && lv_EventSink.m_AutoDiscoverCompleteDelegate.Equals(pDelegate))
						{
							m_aEventSinkHelpers.RemoveAt(i);

							m_ConnectionPoint.Unadvise(lv_EventSink.m_dwCookie);

							// If we have removed the last event then free the ConnectionPoint
							if (c <= 1) 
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
		}


		/// <summary>
		/// Keeps the container for Init; nothing is looked up until the first add.
		/// </summary>
		public NameSpaceEvents_EventProvider(Object pContainer)
		{
			m_ConnectionPointContainer = ( System.Runtime.InteropServices.ComTypes.IConnectionPointContainer ) pContainer;
		}
		/// <summary>
		/// Calls Finalize itself and then suppresses the runtime's own finalizer call for this
		/// instance.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	};
	#endregion 

}
