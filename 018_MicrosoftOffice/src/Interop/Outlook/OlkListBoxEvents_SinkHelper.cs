/*
 * Receives COM event calls for a list box control and forwards each one to a managed delegate.
 * Every event method checks its own delegate field and calls it only when that field is non-null,
 * so a sink with just one field set ignores every other event. The fields are public so that the
 * code creating the sink can assign one handler and store the connection cookie after advising.
 * This is the same pattern the event providers later in this document use with their own sinks.
 */
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Outlook
{
	[TypeLibType(TypeLibTypeFlags.FHidden)] 
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class OlkListBoxEvents_SinkHelper : OlkListBoxEvents 
	{
		public OlkListBoxEvents_ClickEventHandler m_ClickDelegate;

		public OlkListBoxEvents_DoubleClickEventHandler m_DoubleClickDelegate;

		public OlkListBoxEvents_MouseDownEventHandler m_MouseDownDelegate;

		public OlkListBoxEvents_MouseMoveEventHandler m_MouseMoveDelegate;

		public OlkListBoxEvents_MouseUpEventHandler m_MouseUpDelegate;

		public OlkListBoxEvents_EnterEventHandler m_EnterDelegate;

		public OlkListBoxEvents_ExitEventHandler m_ExitDelegate;

		public OlkListBoxEvents_KeyDownEventHandler m_KeyDownDelegate;

		public OlkListBoxEvents_KeyPressEventHandler m_KeyPressDelegate;

		public OlkListBoxEvents_KeyUpEventHandler m_KeyUpDelegate;

		public OlkListBoxEvents_ChangeEventHandler m_ChangeDelegate;

		public OlkListBoxEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;

		public OlkListBoxEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;

		/// <summary>
		/// Cookie returned by the connection point when this sink is advised. It stays zero until
		/// then, and it is the value that identifies this sink when it is unadvised.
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
		/// The button, shift state and both floats are passed through unchanged. With no handler
		/// set, the call returns without doing anything.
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

		public void Enter( )
		{
			if (m_EnterDelegate != null)
				m_EnterDelegate( );


			return;
		}

		/// <summary>
		/// The flag is passed by reference, so a value the handler writes goes back to the COM
		/// caller; with no handler it comes back unchanged.
		/// </summary>
		public void Exit( ref bool param0 )
		{
			if (m_ExitDelegate != null)
				m_ExitDelegate( ref param0 );


			return;
		}

		/// <summary>
		/// The key code is passed by reference, so the handler can replace it before control
		/// returns to the caller; KeyPress and KeyUp pass it the same way.
		/// </summary>
		public void KeyDown( ref int param0, Microsoft.Office.Interop.Outlook.OlShiftState param1 )
		{
			if (m_KeyDownDelegate != null)
				m_KeyDownDelegate( ref param0, param1 );


			return;
		}

		public void KeyPress( ref int param0 )
		{
			if (m_KeyPressDelegate != null)
				m_KeyPressDelegate( ref param0 );


			return;
		}

		public void KeyUp( ref int param0, Microsoft.Office.Interop.Outlook.OlShiftState param1 )
		{
			if (m_KeyUpDelegate != null)
				m_KeyUpDelegate( ref param0, param1 );


			return;
		}

		public void Change( )
		{
			if (m_ChangeDelegate != null)
				m_ChangeDelegate( );


			return;
		}

		public void AfterUpdate( )
		{
			if (m_AfterUpdateDelegate != null)
				m_AfterUpdateDelegate( );


			return;
		}

		/// <summary>
		/// As with Exit, a handler can write to the flag and the caller sees the new value.
		/// </summary>
		public void BeforeUpdate( ref bool param0 )
		{
			if (m_BeforeUpdateDelegate != null)
				m_BeforeUpdateDelegate( ref param0 );


			return;
		}

		
		/// <summary>
		/// Internal, so only code in this assembly creates these sinks. Each one starts with no
		/// handler and a zero cookie.
		/// </summary>
		internal OlkListBoxEvents_SinkHelper()
		{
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
			m_AfterUpdateDelegate = null;
			m_BeforeUpdateDelegate = null;
		}
	}
}
