/*
 * Receives the time control's event calls and forwards each one to the delegate stored for that
 * event, doing nothing when that delegate is null. Events with ref parameters pass the variable
 * through, so a handler that changes Cancel, KeyCode or KeyAscii changes the value the caller gets
 * back. The public cookie field records the connection this helper was advised on. The internal
 * constructor clears every delegate and the cookie, so code outside the assembly cannot create a
 * helper.
 */
#pragma warning disable 1591

namespace Microsoft.Office.Interop.Outlook
{
    using System;
    using System.Runtime.InteropServices;
    /// <summary>
    /// Helper class for hooking up events.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class OlkTimeControlEvents_SinkHelper : OlkTimeControlEvents
    {
        /// <summary>
        /// One delegate field per event; a null field means no handler for that event, and calls
        /// for it return at once.
        /// </summary>
        public OlkTimeControlEvents_ClickEventHandler m_ClickDelegate;
        public OlkTimeControlEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        public OlkTimeControlEvents_MouseDownEventHandler m_MouseDownDelegate;
        public OlkTimeControlEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public OlkTimeControlEvents_MouseUpEventHandler m_MouseUpDelegate;
        public OlkTimeControlEvents_EnterEventHandler m_EnterDelegate;
        public OlkTimeControlEvents_ExitEventHandler m_ExitDelegate;
        public OlkTimeControlEvents_KeyDownEventHandler m_KeyDownDelegate;
        public OlkTimeControlEvents_KeyPressEventHandler m_KeyPressDelegate;
        public OlkTimeControlEvents_KeyUpEventHandler m_KeyUpDelegate;
        public OlkTimeControlEvents_ChangeEventHandler m_ChangeDelegate;
        public OlkTimeControlEvents_DropButtonClickEventHandler m_DropButtonClickDelegate;
        public OlkTimeControlEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
        public OlkTimeControlEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
        /// <summary>
        /// Starts at 0 and holds the cookie that identifies this helper's connection once it is
        /// set.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// With no Click handler the call simply returns, so an event with no subscriber is
        /// ignored.
        /// </summary>
        public void Click()
        {
            if (m_ClickDelegate != null)
                m_ClickDelegate ();
            else
                return;
        }

        public void DoubleClick()
        {
            if (m_DoubleClickDelegate != null)
                m_DoubleClickDelegate ();
            else
                return;
        }

        /// <summary>
        /// The button, shift state and coordinates reach the handler unchanged.
        /// </summary>
        public void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y)
        {
            if (m_MouseDownDelegate != null)
                m_MouseDownDelegate (Button, Shift, X, Y);
            else
                return;
        }

        public void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y)
        {
            if (m_MouseMoveDelegate != null)
                m_MouseMoveDelegate (Button, Shift, X, Y);
            else
                return;
        }

        public void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y)
        {
            if (m_MouseUpDelegate != null)
                m_MouseUpDelegate (Button, Shift, X, Y);
            else
                return;
        }

        public void Enter()
        {
            if (m_EnterDelegate != null)
                m_EnterDelegate ();
            else
                return;
        }

        /// <summary>
        /// Cancel is passed by reference, so a handler that sets it to true returns that value to
        /// the caller. With no handler, Cancel keeps the value it came in with.
        /// </summary>
        public void Exit(ref Boolean Cancel)
        {
            if (m_ExitDelegate != null)
                m_ExitDelegate (ref Cancel);
            else
                return;
        }

        /// <summary>
        /// KeyCode is passed by reference, so the handler can replace the key code the caller sees
        /// after the call.
        /// </summary>
        public void KeyDown(ref Int32 KeyCode, OlShiftState Shift)
        {
            if (m_KeyDownDelegate != null)
                m_KeyDownDelegate (ref KeyCode, Shift);
            else
                return;
        }

        /// <summary>
        /// KeyAscii is passed by reference, so a handler can change the character or set it to 0.
        /// </summary>
        public void KeyPress(ref Int32 KeyAscii)
        {
            if (m_KeyPressDelegate != null)
                m_KeyPressDelegate (ref KeyAscii);
            else
                return;
        }

        public void KeyUp(ref Int32 KeyCode, OlShiftState Shift)
        {
            if (m_KeyUpDelegate != null)
                m_KeyUpDelegate (ref KeyCode, Shift);
            else
                return;
        }

        public void Change()
        {
            if (m_ChangeDelegate != null)
                m_ChangeDelegate ();
            else
                return;
        }

        public void DropButtonClick()
        {
            if (m_DropButtonClickDelegate != null)
                m_DropButtonClickDelegate ();
            else
                return;
        }

        public void AfterUpdate()
        {
            if (m_AfterUpdateDelegate != null)
                m_AfterUpdateDelegate ();
            else
                return;
        }

        /// <summary>
        /// Works like Exit: a handler can set Cancel to true, and that value is returned to the
        /// caller.
        /// </summary>
        public void BeforeUpdate(ref Boolean Cancel)
        {
            if (m_BeforeUpdateDelegate != null)
                m_BeforeUpdateDelegate (ref Cancel);
            else
                return;
        }

        /// <summary>
        /// The assignments repeat the field defaults, so a new helper forwards nothing until a
        /// delegate is set.
        /// </summary>
        internal OlkTimeControlEvents_SinkHelper()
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
            m_DropButtonClickDelegate = null;
            m_AfterUpdateDelegate = null;
            m_BeforeUpdateDelegate = null;
        }
    }
}
#pragma warning restore 1591
