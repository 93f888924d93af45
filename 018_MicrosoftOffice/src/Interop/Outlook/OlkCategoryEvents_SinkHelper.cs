/*
 * Receives the events of an Outlook category control as a COM event sink and forwards each one to
 * a matching delegate field, doing nothing when that field is null. Each sink also carries the
 * cookie of its connection-point subscription, so the code that registers the sink can later
 * unregister that same subscription.
 */
namespace Microsoft.Office.Interop.Outlook
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// SinkHelper object for OlkCategoryEvents_Event
	/// </summary>
	[ClassInterfaceAttribute(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class OlkCategoryEvents_SinkHelper : OlkCategoryEvents
	{
		/// <summary>
		/// Every delegate field is public and starts null, so a sink reacts only to the events
		/// whose fields its owner has assigned.
		/// </summary>
		public OlkCategoryEvents_ClickEventHandler			m_ClickDelegate = null;
		public OlkCategoryEvents_DoubleClickEventHandler			m_DoubleClickDelegate = null;
		public OlkCategoryEvents_MouseDownEventHandler			m_MouseDownDelegate = null;
		public OlkCategoryEvents_MouseMoveEventHandler			m_MouseMoveDelegate = null;
		public OlkCategoryEvents_MouseUpEventHandler			m_MouseUpDelegate = null;
		public OlkCategoryEvents_EnterEventHandler			m_EnterDelegate = null;
		public OlkCategoryEvents_ExitEventHandler			m_ExitDelegate = null;
		public OlkCategoryEvents_KeyDownEventHandler			m_KeyDownDelegate = null;
		public OlkCategoryEvents_KeyPressEventHandler			m_KeyPressDelegate = null;
		public OlkCategoryEvents_KeyUpEventHandler			m_KeyUpDelegate = null;
		public OlkCategoryEvents_ChangeEventHandler			m_ChangeDelegate = null;
		/// <summary>
		/// Stays 0 until the registering code stores the cookie returned for this sink.
		/// </summary>
		public int m_dwCookie = 0;
		public void Click()
		{
			if (null != m_ClickDelegate)
				m_ClickDelegate();
		}
		public void DoubleClick()
		{
			if (null != m_DoubleClickDelegate)
				m_DoubleClickDelegate();
		}
		public void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (null != m_MouseDownDelegate)
				m_MouseDownDelegate(Button, Shift, X, Y);
		}
		public void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (null != m_MouseMoveDelegate)
				m_MouseMoveDelegate(Button, Shift, X, Y);
		}
		public void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (null != m_MouseUpDelegate)
				m_MouseUpDelegate(Button, Shift, X, Y);
		}
		public void Enter()
		{
			if (null != m_EnterDelegate)
				m_EnterDelegate();
		}
		/// <summary>
		/// Cancel is passed by reference, so a handler's change reaches the event source; with no
		/// handler it comes back unchanged.
		/// </summary>
		public void Exit(ref bool Cancel)
		{
			if (null != m_ExitDelegate)
				m_ExitDelegate(ref Cancel);
		}
		/// <summary>
		/// KeyCode is passed by reference, so a handler may replace the key code before the source
		/// sees it.
		/// </summary>
		public void KeyDown(ref int KeyCode, OlShiftState Shift)
		{
			if (null != m_KeyDownDelegate)
				m_KeyDownDelegate(ref KeyCode, Shift);
		}
		public void KeyPress(ref int KeyCode)
		{
			if (null != m_KeyPressDelegate)
				m_KeyPressDelegate(ref KeyCode);
		}
		public void KeyUp(ref int KeyCode, OlShiftState Shift)
		{
			if (null != m_KeyUpDelegate)
				m_KeyUpDelegate(ref KeyCode, Shift);
		}
		public void Change()
		{
			if (null != m_ChangeDelegate)
				m_ChangeDelegate();
		}
		 
		/// <summary>
		/// Because the constructor is internal, only code in this assembly can create sinks.
		/// </summary>
		internal OlkCategoryEvents_SinkHelper()
		{
		}
		    
	} // eof OlkCategoryEvents_SinkHelper
}
