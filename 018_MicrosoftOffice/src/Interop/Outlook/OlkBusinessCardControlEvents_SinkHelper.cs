/*
 * Receives business-card control events as a COM sink and passes each one on to the delegate field
 * for that event, doing nothing when that field is null. m_dwCookie holds the number an event
 * provider gets back from Advise for this sink, so that connection can later be undone with
 * Unadvise.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;


namespace Microsoft.Office.Interop.Outlook
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class OlkBusinessCardControlEvents_SinkHelper : OlkBusinessCardControlEvents
	{
		/// <summary>
		/// Each delegate field may stay null; the matching event method then returns without
		/// calling anything.
		/// </summary>
		public OlkBusinessCardControlEvents_ClickEventHandler m_ClickDelegate;

		public OlkBusinessCardControlEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkBusinessCardControlEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkBusinessCardControlEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkBusinessCardControlEvents_MouseUpEventHandler m_MouseUpDelegate;

		public int m_dwCookie;

		public void Click()
		{
			if (null != m_ClickDelegate)
			{
				m_ClickDelegate();
			}
		}

		public void DoubleClick()
		{
			if (null != m_DoubleClickDelegate)
			{
				m_DoubleClickDelegate();
			}
		}

		/// <summary>
		/// The four arguments are handed to the handler unchanged and in the same order.
		/// </summary>
		public void MouseDown(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseDownDelegate)
			{
				m_MouseDownDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseMove(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseMoveDelegate)
			{
				m_MouseMoveDelegate(param0, param1, param2, param3);
			}
		}

		public void MouseUp(OlMouseButton param0, OlShiftState param1, float param2, float param3)
		{
			if (null != m_MouseUpDelegate)
			{
				m_MouseUpDelegate(param0, param1, param2, param3);
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly can create a sink; it starts with no handlers
		/// and a zero cookie.
		/// </summary>
		internal OlkBusinessCardControlEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ClickDelegate = null;
			m_DoubleClickDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
		}
	}
}
