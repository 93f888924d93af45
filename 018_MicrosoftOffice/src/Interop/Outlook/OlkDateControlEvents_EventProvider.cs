/*
 * Turns events raised by a COM control through a connection point into .NET delegate calls. The
 * provider casts its source object to IConnectionPointContainer; the first add_ call looks up one
 * connection point and makes a helper list, then each add_ call advises a new sink helper, stores
 * its cookie, puts the delegate into one field and keeps the helper. The control calls the event
 * method on each advised helper, and only helpers with that field set forward it. Each remove_
 * call unadvises the first helper holding an equal delegate and releases the point once no helpers
 * remain. All add_ and remove_ calls lock the provider instance.
 */
namespace Microsoft.Office.Interop.Outlook
{
	using System;
	using System.Runtime.InteropServices;
	using System.Collections;


	/// <summary>
	/// COM sink object handed to IConnectionPoint.Advise; it implements the event interface so the
	/// control can call its methods directly. ClassInterfaceType.None stops a class interface from
	/// being generated, so COM sees only the implemented event interface, and FHidden marks the
	/// type hidden in type library browsers. Each instance serves one registration: the provider
	/// sets exactly one delegate field, so when an event of another kind arrives the matching
	/// method finds a null field and does nothing.
	/// </summary>
	[TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	sealed public class OlkDateControlEvents_SinkHelper : OlkDateControlEvents
	{
		/// <summary>
		/// One delegate field per event, public so the provider in this file can assign and compare
		/// them directly. A null field means this helper ignores that event.
		/// </summary>
		public OlkDateControlEvents_ClickEventHandler m_ClickDelegate;
		public OlkDateControlEvents_DoubleClickEventHandler m_DoubleClickDelegate;
		public OlkDateControlEvents_MouseDownEventHandler m_MouseDownDelegate;
		public OlkDateControlEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public OlkDateControlEvents_MouseUpEventHandler m_MouseUpDelegate;
		public OlkDateControlEvents_EnterEventHandler m_EnterDelegate;
		public OlkDateControlEvents_ExitEventHandler m_ExitDelegate;
		public OlkDateControlEvents_KeyDownEventHandler m_KeyDownDelegate;
		public OlkDateControlEvents_KeyPressEventHandler m_KeyPressDelegate;
		public OlkDateControlEvents_KeyUpEventHandler m_KeyUpDelegate;
		public OlkDateControlEvents_ChangeEventHandler m_ChangeDelegate;
		public OlkDateControlEvents_DropButtonClickEventHandler m_DropButtonClickDelegate;
		public OlkDateControlEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
		public OlkDateControlEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
		/// <summary>
		/// Cookie returned by Advise for this helper; the remove_ methods pass it to Unadvise to
		/// disconnect exactly this sink. It stays zero until the provider stores the real value
		/// after Advise returns.
		/// </summary>
		public int m_dwCookie;
		public void Click()
		{
			// Forwards the event only when a handler is set; with no handler the call returns
			// without effect, so the control's call succeeds even for events nobody listens to.
			if(m_ClickDelegate != null)
			{
				m_ClickDelegate();
				return;
			}
		}


		public void DoubleClick()
		{
			// Same forwarding pattern as Click, for an event that carries no arguments.
			if(m_DoubleClickDelegate != null)
			{
				m_DoubleClickDelegate();
				return;
			}
		}


		public void MouseDown(OlMouseButton param0,OlShiftState param1,float param2,float param3)
		{
			// The button, shift state and two float coordinates pass through unchanged; the helper
			// neither checks nor converts them.
			if(m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(param0,param1,param2,param3);
				return;
			}
		}


		public void MouseMove(OlMouseButton param0,OlShiftState param1,float param2,float param3)
		{
			// At most one delegate runs here, though that delegate may itself be multicast if the
			// caller combined several before registering.
			if(m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(param0,param1,param2,param3);
				return;
			}
		}


		public void MouseUp(OlMouseButton param0,OlShiftState param1,float param2,float param3)
		{
			if(m_MouseUpDelegate != null)
			{
				m_MouseUpDelegate(param0,param1,param2,param3);
				return;
			}
		}


		public void Enter()
		{
			if(m_EnterDelegate != null)
			{
				m_EnterDelegate();
				return;
			}
		}


		public void Exit(ref bool param0)
		{
			// The bool is passed by ref, so whatever the handler assigns is written back to the
			// control when the call returns; with no handler the control gets back the value it
			// sent.
			if(m_ExitDelegate != null)
			{
				m_ExitDelegate(ref param0);
				return;
			}
		}


		public void KeyDown(ref int param0,OlShiftState param1)
		{
			// The int travels by ref, so a handler can replace it and the control sees the new
			// value; the shift state goes by value and cannot be changed.
			if(m_KeyDownDelegate != null)
			{
				m_KeyDownDelegate(ref param0,param1);
				return;
			}
		}


		public void KeyPress(ref int param0)
		{
			// Only a ref int here, with no shift state; a handler's change to it flows back to the
			// control.
			if(m_KeyPressDelegate != null)
			{
				m_KeyPressDelegate(ref param0);
				return;
			}
		}


		public void KeyUp(ref int param0,OlShiftState param1)
		{
			if(m_KeyUpDelegate != null)
			{
				m_KeyUpDelegate(ref param0,param1);
				return;
			}
		}


		public void Change()
		{
			// Change, DropButtonClick and AfterUpdate carry no arguments, so their handlers can
			// only observe the event, not pass a value back.
			if(m_ChangeDelegate != null)
			{
				m_ChangeDelegate();
				return;
			}
		}


		public void DropButtonClick()
		{
			if(m_DropButtonClickDelegate != null)
			{
				m_DropButtonClickDelegate();
				return;
			}
		}


		public void AfterUpdate()
		{
			if(m_AfterUpdateDelegate != null)
			{
				m_AfterUpdateDelegate();
				return;
			}
		}


		public void BeforeUpdate(ref bool param0)
		{
			// Like Exit, the ref bool lets the handler hand a value back to the control; the
			// control receives it only after the handler returns.
			if(m_BeforeUpdateDelegate != null)
			{
				m_BeforeUpdateDelegate(ref param0);
				return;
			}
		}




	//helper class that wraps an event sink to allow C# syntax event registration and multi-cast handling
#pragma warning disable 169

		internal OlkDateControlEvents_SinkHelper()
		{
			// Starts with a zero cookie and every delegate null; the provider fills in the cookie
			// and one delegate after construction. The constructor is internal, so code outside
			// the assembly cannot create sinks and must register through the provider.
			m_dwCookie = 0;
			m_ClickDelegate = null;
			m_DoubleClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_EnterDelegate = null;
			m_ExitDelegate = null;
			m_KeyDownDelegate = null;
			m_KeyPressDelegate = null;
			m_KeyUpDelegate = null;
			m_ChangeDelegate = null;
			m_DropButtonClickDelegate = null;
			m_AfterUpdateDelegate = null;
			m_BeforeUpdateDelegate = null;
		}
#pragma warning restore 169


	} //end of root class OlkDateControlEvents_SinkHelper
	//event registration helper class that provides C# style  event handler registration and
	//encapsulates a supporting event sink class




	internal sealed partial class OlkDateControlEvents_EventProvider :  
		OlkDateControlEvents_Event, IDisposable
	{
		/// <summary>
		/// Source object cast in the constructor; only Init uses it, to look up the connection
		/// point.
		/// </summary>
		System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Helpers created by all add_ methods, for every event kind, in registration order. Null
		/// before the first add_ call and again after the last helper is removed, which the remove_
		/// methods test to skip all work.
		/// </summary>
		ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Connection point for the event interface. Null means not yet found or released after the
		/// last removal, and the add_ methods test it to decide whether Init must run.
		/// </summary>
		System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;


		/// <summary>
		/// Looks up the connection point for the interface whose IID is built below and creates an
		/// empty helper list. It runs only under the provider lock, from an add_ method.
		/// </summary>
		private void Init()
		{

			System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint;
			// Sixteen bytes in the Guid byte-array layout give the IID of the source interface;
			// the container must offer a connection point for it.
			Guid iid = new System.Guid(new byte[] { 251, 
				114, 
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
				70 });
			// The IID goes by ref, as the ComTypes interface declares it; the returned point is
			// kept for every later Advise and Unadvise call.
			m_ConnectionPointContainer.FindConnectionPoint(ref iid,out connectionPoint);

			// Assigned only after the lookup returns, so if FindConnectionPoint throws,
			// m_ConnectionPoint stays null and the next add_ call runs Init again.
			m_ConnectionPoint = connectionPoint;
			// A fresh list each time Init runs; after a full release the previous list had already
			// been set to null.
			m_aEventSinkHelpers = new ArrayList();
		}


		//custom event registration methods
		public void add_Click(OlkDateControlEvents_ClickEventHandler handler)
		{
			// Locks on the provider itself so registrations and removals from several threads
			// never overlap while the point and list change; the matching Exit sits in finally, so
			// an exception from Init or Advise still releases the lock.
			System.Threading.Monitor.Enter(this);

			try
			{
				// Lazy set-up: the point is found on the first registration, or again after the
				// last handler was removed and the point released.
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				// A new helper for every call, even for a handler already registered: adding the
				// same delegate twice advises two sinks, runs the handler twice per event, and
				// needs two remove_ calls to undo.
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				// Advise hands the helper to the control and returns its cookie; if Advise throws,
				// the helper is never added to the list, so the list holds only advised sinks.
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				// The cookie is kept on the helper because it is the only way remove_ can later
				// Unadvise this sink.
				helper.m_dwCookie = cookie;
				helper.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_Click(OlkDateControlEvents_ClickEventHandler handler)
		{
			// Uses the same lock as the add_ methods, so a removal cannot interleave with a
			// registration on another thread.
			System.Threading.Monitor.Enter(this);

			try
			{
				// A null list means nothing was registered or everything was already removed; the
				// call then does nothing.
				if(m_aEventSinkHelpers != null) 
				{
					// Count taken before any removal; it counts helpers of all event kinds, not
					// only Click helpers.
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					// Linear search from the front, so among duplicates the earliest registration
					// is removed first.
					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Delegate.Equals matches delegates with the same target and method, so a
						// new delegate built from the same method on the same object still
						// matches. Helpers registered for other events hold null here and are
						// skipped, and a null handler never matches.
						if((tmpHelper.m_ClickDelegate != null)
							&& tmpHelper.m_ClickDelegate.Equals(handler))
						{
							// Removed from the list before Unadvise; later entries shift down one
							// index, which is why the loop stops right after a match.
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// nHelpers is the count before removal, so this holds only when the
							// helper just removed was the last of any kind. Example: with one
							// Click helper and one Change helper, removing Click sees 2 and keeps
							// the point; removing Change next sees 1 and releases it.
							if(nHelpers <= 1)
							{
								// Releases the runtime wrapper's reference to the connection
								// point; both fields are then cleared so the next add_ call runs
								// Init again.
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_DoubleClick(OlkDateControlEvents_DoubleClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				// The add_ methods differ only in which delegate field they fill; every helper
				// advised is a full sink implementing all event methods.
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// Set after Advise returns; until then the helper's DoubleClick method finds a
				// null field and does nothing.
				helper.m_DoubleClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_DoubleClick(OlkDateControlEvents_DoubleClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						// Only helpers whose DoubleClick field holds an equal delegate match; the
						// same handler registered for another event sits in a different helper and
						// is untouched.
						if((tmpHelper.m_DoubleClickDelegate != null)
							&& tmpHelper.m_DoubleClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise takes the cookie that add_DoubleClick stored on this
							// helper.
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_MouseDown(OlkDateControlEvents_MouseDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// The handler later receives the four mouse arguments exactly as the control
				// passes them to the helper's MouseDown.
				helper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_MouseDown(OlkDateControlEvents_MouseDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_MouseDownDelegate != null)
							&& tmpHelper.m_MouseDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// After a release here, a later add_ call for any event runs Init and
							// creates a new list, so registration starts from an empty state.
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_MouseMove(OlkDateControlEvents_MouseMoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// Only this field is set; MouseDown and MouseUp calls reaching this helper find
				// null fields and return at once.
				helper.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_MouseMove(OlkDateControlEvents_MouseMoveEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						// If no helper matches, the loop ends with the list and point unchanged
						// and no exception.
						if((tmpHelper.m_MouseMoveDelegate != null)
							&& tmpHelper.m_MouseMoveDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_MouseUp(OlkDateControlEvents_MouseUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// Registering MouseUp while the point already exists skips Init and reuses the
				// same connection point as every other event.
				helper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_MouseUp(OlkDateControlEvents_MouseUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_MouseUpDelegate != null)
							&& tmpHelper.m_MouseUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// Disconnects this sink before any release, so the connection point is
							// still valid when Unadvise runs.
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_Enter(OlkDateControlEvents_EnterEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// Enter carries no arguments, so this delegate is called with none.
				helper.m_EnterDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_Enter(OlkDateControlEvents_EnterEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_EnterDelegate != null)
							&& tmpHelper.m_EnterDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// The cookie identifies this sink among all sinks advised on the
							// shared point, whatever events they serve.
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_Exit(OlkDateControlEvents_ExitEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// The stored delegate receives the ref bool from the helper's Exit, so its
				// assignment reaches the control.
				helper.m_ExitDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_Exit(OlkDateControlEvents_ExitEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						// A helper holding an Exit handler is found only by an equal Exit
						// delegate; remove_ methods of other events never touch it.
						if((tmpHelper.m_ExitDelegate != null)
							&& tmpHelper.m_ExitDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_KeyDown(OlkDateControlEvents_KeyDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// The delegate is called with the key value by ref, so it may rewrite the key the
				// control sees.
				helper.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_KeyDown(OlkDateControlEvents_KeyDownEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_KeyDownDelegate != null)
							&& tmpHelper.m_KeyDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// The release check runs only when a match was found; an unmatched
							// remove_KeyDown never releases the point.
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_KeyPress(OlkDateControlEvents_KeyPressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// One helper per KeyPress handler; removing it has no effect on KeyDown or KeyUp
				// helpers.
				helper.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_KeyPress(OlkDateControlEvents_KeyPressEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_KeyPressDelegate != null)
							&& tmpHelper.m_KeyPressDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_KeyUp(OlkDateControlEvents_KeyUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// KeyUp shares the ref int and shift state signature with KeyDown but uses its own
				// field and helper.
				helper.m_KeyUpDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_KeyUp(OlkDateControlEvents_KeyUpEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_KeyUpDelegate != null)
							&& tmpHelper.m_KeyUpDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_Change(OlkDateControlEvents_ChangeEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// A Change handler registered here is called on each Change the control raises
				// through this sink.
				helper.m_ChangeDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_Change(OlkDateControlEvents_ChangeEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_ChangeDelegate != null)
							&& tmpHelper.m_ChangeDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// Release happens only when this Change helper was the last helper of
							// any kind in the list.
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_DropButtonClick(OlkDateControlEvents_DropButtonClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// As in every add_ method, the list entry is added last, after the cookie and
				// delegate are in place.
				helper.m_DropButtonClickDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_DropButtonClick(OlkDateControlEvents_DropButtonClickEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_DropButtonClickDelegate != null)
							&& tmpHelper.m_DropButtonClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise follows RemoveAt, so the list no longer holds this helper
							// while the point is being updated.
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_AfterUpdate(OlkDateControlEvents_AfterUpdateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// AfterUpdate handlers get no arguments and return nothing the control can read.
				helper.m_AfterUpdateDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_AfterUpdate(OlkDateControlEvents_AfterUpdateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_AfterUpdateDelegate != null)
							&& tmpHelper.m_AfterUpdateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// When true, the helper list and point are dropped together, keeping
							// both null or both set for later calls.
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}




		//custom event registration methods
		public void add_BeforeUpdate(OlkDateControlEvents_BeforeUpdateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_ConnectionPoint == null)
				{
					Init();
				}
				int cookie;
				OlkDateControlEvents_SinkHelper helper = new OlkDateControlEvents_SinkHelper();
				m_ConnectionPoint.Advise((Object)helper,out cookie);
				helper.m_dwCookie = cookie;
				// The handler receives the ref bool from the helper's BeforeUpdate, so its
				// assignment is seen by the control.
				helper.m_BeforeUpdateDelegate = handler;
				m_aEventSinkHelpers.Add(helper);
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}


		public void remove_BeforeUpdate(OlkDateControlEvents_BeforeUpdateEventHandler handler)
		{
			System.Threading.Monitor.Enter(this);

			try
			{
				if(m_aEventSinkHelpers != null) 
				{
					int nHelpers = m_aEventSinkHelpers.Count;
					OlkDateControlEvents_SinkHelper tmpHelper;

					for(int i=0;i<nHelpers;i++)
					{
						tmpHelper = (OlkDateControlEvents_SinkHelper)m_aEventSinkHelpers[i];
						if((tmpHelper.m_BeforeUpdateDelegate != null)
							&& tmpHelper.m_BeforeUpdateDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
							// Same last-helper test as in every remove_ method; removing the final
							// BeforeUpdate helper while other helpers remain leaves the point
							// open.
							if(nHelpers <= 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break; //found the helper so we bail
						}//end if

					}//end looping through sink helpers

				}//end if m_aEventSinkHelper != null
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			}
		}






		public OlkDateControlEvents_EventProvider (Object param0)
		{
			// The cast throws InvalidCastException when the object does not support
			// IConnectionPointContainer. No connection point is looked up here; that waits for the
			// first add_ call.
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)param0;
		}

		public void Dispose()
		{
			// Runs the provider's Finalize cleanup directly, then GC.SuppressFinalize stops the
			// runtime from running the finalizer for this object again later.
			this.Finalize();
			System.GC.SuppressFinalize(this);
		}

	}  //end of class OlkDateControlEvents_EventProvider

}
