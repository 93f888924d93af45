/*
 * Connects managed handlers to a label control's COM click and mouse events. The sink class
 * forwards each event to its own delegate field when that field is set. The provider finds the
 * label's connection point on the first add and advises one new sink per added handler, recording
 * each sink's cookie in a list. Each remove method unadvises the first listed sink whose matching
 * field equals the given delegate. When the removed sink was the last of any kind, the provider
 * releases the connection point and clears the list, and the next add starts over. Every add and
 * remove holds a lock on the provider.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
	[TypeLibType(TypeLibTypeFlags.FHidden)] 
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class OlkLabelEvents_SinkHelper : OlkLabelEvents 
	{
		/// <summary>
		/// Each of the five delegate fields maps to one event method below. A sink made by the
		/// provider has exactly one of them set.
		/// </summary>
		public OlkLabelEvents_ClickEventHandler m_ClickDelegate;

		public OlkLabelEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkLabelEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkLabelEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkLabelEvents_MouseUpEventHandler m_MouseUpDelegate;

		/// <summary>
		/// Written once by the provider after Advise; the remove methods pass it to Unadvise.
		/// </summary>
		public int m_dwCookie;

		public void Click( )
		{
			if (m_ClickDelegate != null)
				m_ClickDelegate( );


			return;
		}

		public void DoubleClick( )
		{
			if (m_DoubleClickDelegate != null)
				m_DoubleClickDelegate( );


			return;
		}

		/// <summary>
		/// Both floats pass through to the handler untouched, as do the button and shift values.
		/// MouseMove and MouseUp do the same.
		/// </summary>
		public void MouseDown( Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3 )
		{
			if (m_MouseDownDelegate != null)
				m_MouseDownDelegate( param0, param1, param2, param3 );


			return;
		}

		public void MouseMove( Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3 )
		{
			if (m_MouseMoveDelegate != null)
				m_MouseMoveDelegate( param0, param1, param2, param3 );


			return;
		}

		public void MouseUp( Microsoft.Office.Interop.Outlook.OlMouseButton param0, Microsoft.Office.Interop.Outlook.OlShiftState param1, float param2, float param3 )
		{
			if (m_MouseUpDelegate != null)
				m_MouseUpDelegate( param0, param1, param2, param3 );


			return;
		}

		
		/// <summary>
		/// Starts with every handler null and a zero cookie. It does nothing until the provider
		/// fills one field and advises it.
		/// </summary>
		internal OlkLabelEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ClickDelegate = null;
			m_DoubleClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
		}
	}


	#region _OlkLabelEvents Event class

	/// <summary>
	///  Event registration service helper class
	/// </summary>
	internal sealed partial class OlkLabelEvents_EventProvider : OlkLabelEvents_Event, IDisposable 
	{
		/// <summary>
		/// Cast from the constructor argument; it is used only by Init to find the connection
		/// point.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// List of advised sinks across all five event kinds. It is null before the first add and
		/// after the last remove.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Tested by every add to decide whether Init must run first.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Runs only while the connection point is null. It fetches the point for the label event
		/// interface and replaces the sink list with an empty one.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint lv_ConnectionPoint = null;

			// Hard-coded _OlkLabelEvents GUID value
			System.Guid IID__OlkLabelEvents = new System.Guid( 0x000672e5, 0x0000, 0x0000, 0xc0, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x46 );

			// The container fills the out variable, and the result is then stored in the field.
			m_ConnectionPointContainer.FindConnectionPoint(ref IID__OlkLabelEvents, out lv_ConnectionPoint);

			m_ConnectionPoint = lv_ConnectionPoint;

			m_aEventSinkHelpers = new System.Collections.ArrayList();

		}

		/// <summary>
		/// Under the lock, it sets up the connection point if needed, advises a fresh sink, records
		/// its cookie, stores the handler, and lists the sink. Two adds of one delegate create two
		/// sinks and two calls per click.
		/// </summary>
		public void add_Click(OlkLabelEvents_ClickEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				OlkLabelEvents_SinkHelper lv_EventSink = new OlkLabelEvents_SinkHelper();

				int dwCookie = 0;
				// An exception from Advise escapes before the handler is stored, so no half-made
				// sink enters the list.
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_ClickDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Looks for the first sink whose Click field equals pDelegate; sinks for other events have
		/// that field null and are skipped by the null test.
		/// </summary>
		public void remove_Click(OlkLabelEvents_ClickEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					// c is read before any removal. For example, with three sinks listed, c is 3,
					// so removing a Click sink leaves two and the connection point stays.
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						OlkLabelEvents_SinkHelper lv_EventSink = ( OlkLabelEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_ClickDelegate && lv_EventSink.m_ClickDelegate.Equals(pDelegate))
						{
							// Removed from the list first and then unadvised by its cookie; the
							// break below stops the loop, so at most one sink goes per call.
							m_aEventSinkHelpers.RemoveAt(i);

							m_ConnectionPoint.Unadvise(lv_EventSink.m_dwCookie);

							// If we have removed the last event then free the ConnectionPoint
							if (c <= 1) 
							{
					
								// With c of 1, the list is now empty; releasing the point and
								// nulling both fields lets a later add run Init afresh.
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint); 

								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Leaving the loop here is needed because the list just shrank and c
							// still holds the old count.
							break;
						}
					}
				}
			}
		}


		/// <summary>
		/// Same steps as add_Click, storing the handler in the DoubleClick field of its own sink.
		/// </summary>
		public void add_DoubleClick(OlkLabelEvents_DoubleClickEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				OlkLabelEvents_SinkHelper lv_EventSink = new OlkLabelEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_DoubleClickDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Matches on the DoubleClick field only; a delegate that is not found leaves every sink in
		/// place.
		/// </summary>
		public void remove_DoubleClick(OlkLabelEvents_DoubleClickEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						OlkLabelEvents_SinkHelper lv_EventSink = ( OlkLabelEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_DoubleClickDelegate && lv_EventSink.m_DoubleClickDelegate.Equals(pDelegate))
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
		/// Adds one MouseDown sink per call; the handler gets the button, shift state and both
		/// floats.
		/// </summary>
		public void add_MouseDown(OlkLabelEvents_MouseDownEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				OlkLabelEvents_SinkHelper lv_EventSink = new OlkLabelEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_MouseDownDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Removes the first sink whose MouseDown field equals pDelegate and releases the
		/// connection point if that sink was the last.
		/// </summary>
		public void remove_MouseDown(OlkLabelEvents_MouseDownEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						OlkLabelEvents_SinkHelper lv_EventSink = ( OlkLabelEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_MouseDownDelegate && lv_EventSink.m_MouseDownDelegate.Equals(pDelegate))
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
		/// Each mouse-move handler gets its own advised sink and cookie, like every other add here.
		/// </summary>
		public void add_MouseMove(OlkLabelEvents_MouseMoveEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				OlkLabelEvents_SinkHelper lv_EventSink = new OlkLabelEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_MouseMoveDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Only MouseMove sinks can match; the count test below still counts sinks of all five
		/// kinds.
		/// </summary>
		public void remove_MouseMove(OlkLabelEvents_MouseMoveEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						OlkLabelEvents_SinkHelper lv_EventSink = ( OlkLabelEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_MouseMoveDelegate && lv_EventSink.m_MouseMoveDelegate.Equals(pDelegate))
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
		/// Stores the handler in the MouseUp field of a newly advised sink.
		/// </summary>
		public void add_MouseUp(OlkLabelEvents_MouseUpEventHandler pDelegate)
		{
			lock(this)
			{
				if (m_ConnectionPoint == null)
					Init();

				OlkLabelEvents_SinkHelper lv_EventSink = new OlkLabelEvents_SinkHelper();

				int dwCookie = 0;
				m_ConnectionPoint.Advise(lv_EventSink, out dwCookie);

				lv_EventSink.m_dwCookie = dwCookie;

				lv_EventSink.m_MouseUpDelegate = pDelegate;
				m_aEventSinkHelpers.Add(lv_EventSink);

			
			}
		}

		/// <summary>
		/// Removing a MouseUp handler that was never added leaves the list and the connection point
		/// as they were.
		/// </summary>
		public void remove_MouseUp(OlkLabelEvents_MouseUpEventHandler pDelegate)
		{
			lock(this)
			{
				if (null != m_aEventSinkHelpers) 
				{
					// As in the other removes, c <= 1 after a match means the list held only this
					// sink.
					int c = m_aEventSinkHelpers.Count;

					for (int i = 0; i < c; i++) 
					{
						OlkLabelEvents_SinkHelper lv_EventSink = ( OlkLabelEvents_SinkHelper) m_aEventSinkHelpers[i];
				

						if (null !=  lv_EventSink.m_MouseUpDelegate && lv_EventSink.m_MouseUpDelegate.Equals(pDelegate))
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
		/// Only stores the container; the connection point is found on the first add.
		/// </summary>
		public OlkLabelEvents_EventProvider(Object pContainer)
		{
			m_ConnectionPointContainer = ( System.Runtime.InteropServices.ComTypes.IConnectionPointContainer ) pContainer;
		}
		/// <summary>
		/// Calls Finalize and then asks the garbage collector to skip finalizing this provider.
		/// </summary>
		public void Dispose()
		{
			Finalize();
			System.GC.SuppressFinalize(this);
		}
	};
	#endregion 

}
