/*
 * Connects managed handlers to a form region's COM events. The provider treats the source object
 * as a connection point container and looks up the connection point lazily on the first add. Every
 * added handler then gets its own sink, advised separately and kept in a list together with its
 * cookie. Removing a handler finds the first sink holding an equal delegate and unadvises it by
 * its cookie; once the last sink is gone, the provider releases the connection point so the next
 * add looks it up again. Every add and remove locks on the provider instance.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
	[TypeLibType(TypeLibTypeFlags.FHidden)] 
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class FormRegionEvents_SinkHelper : FormRegionEvents 
	{
		/// <summary>
		/// Only one of the two delegate fields is set on any sink the provider creates, so each
		/// sink forwards just one kind of event.
		/// </summary>
		public FormRegionEvents_ExpandedEventHandler m_ExpandedDelegate;

		public FormRegionEvents_CloseEventHandler m_CloseDelegate;

		/// <summary>
		/// Set by the provider right after Advise and read back by the matching remove to unadvise
		/// this sink.
		/// </summary>
		public int m_dwCookie;

		public void Expanded( bool param0 )
		{
			if (m_ExpandedDelegate != null)
				m_ExpandedDelegate( param0 );


			return;
		}

		public void Close( )
		{
			if (m_CloseDelegate != null)
				m_CloseDelegate( );

			return;
		}

		
		internal FormRegionEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ExpandedDelegate = null;
			m_CloseDelegate = null;
		}
	}


	#region _FormRegionEvents Event class

	/// <summary>
	///  Event registration service helper class
	/// </summary>
	internal sealed partial class FormRegionEvents_EventProvider : FormRegionEvents_Event, IDisposable 
	{
		/// <summary>
		/// Set once from the constructor argument. Init asks it for the connection point every time
		/// that point has been released.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Sinks currently advised, one per added handler. It is null until the first add and
		/// becomes null again after the last remove.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Non-null exactly while the helper list is non-null, because Init sets both fields and
		/// the last remove clears both.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint lv_ConnectionPoint = null;

			// Hard-coded _FormRegionEvents GUID value
			System.Guid IID__FormRegionEvents = new System.Guid( 0x0006305b, 0x0000, 0x0000, 0xc0, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x46 );

			m_ConnectionPointContainer.FindConnectionPoint(ref IID__FormRegionEvents, out lv_ConnectionPoint);

			m_ConnectionPoint = lv_ConnectionPoint;

			m_aEventSinkHelpers = new System.Collections.ArrayList();

		}

		/// <summary>
		/// Each call advises a new sink, so adding the same delegate twice creates two sinks and
		/// the delegate runs twice per event.
		/// </summary>
		public void add_Expanded(FormRegionEvents_ExpandedEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				FormRegionEvents_SinkHelper lv_EventSink = new FormRegionEvents_SinkHelper();

				int dwCookie = 0;
				// Advise runs before the delegate is stored or the sink is listed, so if it
				// throws, nothing is recorded for this handler.
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_ExpandedDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Removes only the first sink whose Expanded handler equals pDelegate. A delegate added
		/// twice needs two removes, and a delegate that was never added changes nothing.
		/// </summary>
		public void remove_Expanded(FormRegionEvents_ExpandedEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					// c is the count before removal, so the test c <= 1 below is true only when
					// the removed sink was the last one. With two sinks, removing one leaves one
					// and keeps the connection point.
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						FormRegionEvents_SinkHelper lv_EventSink = ( FormRegionEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_ExpandedDelegate && lv_EventSink.m_ExpandedDelegate.Equals(pDelegate))
						{
							m_aEventSinkHelpers.RemoveAt(i);

							m_ConnectionPoint.Unadvise(lv_EventSink.m_dwCookie);

							// If we have removed the last event then free the ConnectionPoint
							if (c <= 1) 
							{
					
								// Clearing both fields returns the provider to its starting state,
								// so the next add runs Init again.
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
		/// Follows the same steps as add_Expanded, except that the new sink carries only the Close
		/// handler.
		/// </summary>
		public void add_Close(FormRegionEvents_CloseEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				FormRegionEvents_SinkHelper lv_EventSink = new FormRegionEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_CloseDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Matches only on the Close field, so sinks created for Expanded are skipped even when the
		/// delegates compare equal.
		/// </summary>
		public void remove_Close(FormRegionEvents_CloseEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						FormRegionEvents_SinkHelper lv_EventSink = ( FormRegionEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_CloseDelegate && lv_EventSink.m_CloseDelegate.Equals(pDelegate))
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
		/// The cast throws at once if the argument does not implement IConnectionPointContainer,
		/// rather than failing later in Init.
		/// </summary>
		public FormRegionEvents_EventProvider(Object pContainer)
		{
			m_ConnectionPointContainer = ( System.Runtime.InteropServices.ComTypes.IConnectionPointContainer ) pContainer;
		}
		/// <summary>
		/// Runs Finalize directly, then tells the garbage collector not to run the finalizer again
		/// for this object.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	};
	#endregion 

}
