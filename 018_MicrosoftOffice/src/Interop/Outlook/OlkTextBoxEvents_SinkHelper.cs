/*
 * Receives text box control events through the OlkTextBoxEvents interface and forwards each to the
 * delegate stored for it, returning at once when that delegate is null. Thirteen event methods map
 * one-to-one onto thirteen delegate slots, and m_dwCookie holds the cookie a provider gets from
 * Advise.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Microsoft.Office.Interop.Outlook;

namespace Microsoft.Office.Interop.Outlook
{
	/// <summary>
	/// Public delegate fields are set from outside; an event whose slot was never set is silently
	/// dropped.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed class OlkTextBoxEvents_SinkHelper : OlkTextBoxEvents
	{
		public OlkTextBoxEvents_ClickEventHandler m_ClickDelegate;
		public OlkTextBoxEvents_DoubleClickEventHandler m_DoubleClickDelegate;
		public OlkTextBoxEvents_MouseDownEventHandler m_MouseDownDelegate;
		public OlkTextBoxEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public OlkTextBoxEvents_MouseUpEventHandler m_MouseUpDelegate;
		public OlkTextBoxEvents_EnterEventHandler m_EnterDelegate;
		public OlkTextBoxEvents_ExitEventHandler m_ExitDelegate;
		public OlkTextBoxEvents_KeyDownEventHandler m_KeyDownDelegate;
		public OlkTextBoxEvents_KeyPressEventHandler m_KeyPressDelegate;
		public OlkTextBoxEvents_KeyUpEventHandler m_KeyUpDelegate;
		public OlkTextBoxEvents_ChangeEventHandler m_ChangeDelegate;
		public OlkTextBoxEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
		public OlkTextBoxEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
		/// <summary>
		/// Cookie for Unadvise; 0 until a provider stores one.
		/// </summary>
		public int m_dwCookie;

		public void Click()
		{
			if (m_ClickDelegate == null)
			{
				return;
			}
			m_ClickDelegate.Invoke();
		}

		public void DoubleClick()
		{
			if (m_DoubleClickDelegate == null)
			{
				return;
			}
			m_DoubleClickDelegate.Invoke();
		}

		/// <summary>
		/// Button, Shift and the float X and Y coordinates are passed through unchanged, the same
		/// as in MouseMove and MouseUp.
		/// </summary>
		public void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (m_MouseDownDelegate == null)
			{
				return;
			}
			m_MouseDownDelegate.Invoke(Button, Shift, X, Y);
		}

		public void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (m_MouseMoveDelegate == null)
			{
				return;
			}
			m_MouseMoveDelegate.Invoke(Button, Shift, X, Y);
		}

		public void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y)
		{
			if (m_MouseUpDelegate == null)
			{
				return;
			}
			m_MouseUpDelegate.Invoke(Button, Shift, X, Y);
		}

		public void Enter()
		{
			if (m_EnterDelegate == null)
			{
				return;
			}
			m_EnterDelegate.Invoke();
		}

		/// <summary>
		/// cancel is by ref, so the handler's value goes back to the control's caller.
		/// </summary>
		public void Exit(ref bool cancel)
		{
			if (m_ExitDelegate == null)
			{
				return;
			}
			m_ExitDelegate.Invoke(ref cancel);
		}

		/// <summary>
		/// KeyCode is by ref, so a handler can replace the key code seen after it returns.
		/// </summary>
		public void KeyDown(ref int KeyCode, OlShiftState Shift)
		{
			if (m_KeyDownDelegate == null)
			{
				return;
			}
			m_KeyDownDelegate.Invoke(ref KeyCode, Shift);
		}

		/// <summary>
		/// KeyAscii is by ref for the same reason: the handler may change the character.
		/// </summary>
		public void KeyPress(ref int KeyAscii)
		{
			if (m_KeyPressDelegate == null)
			{
				return;
			}
			m_KeyPressDelegate.Invoke(ref KeyAscii);
		}

		public void KeyUp(ref int KeyCode, OlShiftState Shift)
		{
			if (m_KeyUpDelegate == null)
			{
				return;
			}
			m_KeyUpDelegate.Invoke(ref KeyCode, Shift);
		}

		public void Change()
		{
			if (m_ChangeDelegate == null)
			{
				return;
			}
			m_ChangeDelegate.Invoke();
		}

		public void AfterUpdate()
		{
			if (m_AfterUpdateDelegate == null)
			{
				return;
			}
			m_AfterUpdateDelegate.Invoke();
		}

		public void BeforeUpdate(ref bool cancel)
		{
			if (m_BeforeUpdateDelegate == null)
			{
				return;
			}
			m_BeforeUpdateDelegate.Invoke(ref cancel);
		}

		/// <summary>
		/// Internal constructor; every slot starts null, so no event reaches a handler until one is
		/// assigned.
		/// </summary>
		internal OlkTextBoxEvents_SinkHelper()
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
