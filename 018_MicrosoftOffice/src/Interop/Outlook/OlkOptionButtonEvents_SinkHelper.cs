/*
 * Receives option-button events through COM and passes each one on to a .NET delegate. It
 * implements OlkOptionButtonEvents, and each interface method checks its own delegate field: if
 * the field is set, the method calls it with the same arguments; if the field is null, the event
 * is dropped. The public fields let other code in the assembly fill in one or more delegates and a
 * cookie. Nothing in this class locks, so any needed synchronization has to happen around it.
 */
namespace Microsoft.Office.Interop.Outlook {
    /// <summary>
    /// ClassInterfaceType.None stops COM from generating a class interface, so COM callers see only
    /// the implemented event interface; FHidden marks the type as hidden in the type library.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class OlkOptionButtonEvents_SinkHelper : OlkOptionButtonEvents {

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a helper. Each
        /// helper starts with every delegate null and the cookie at 0, so every event method does
        /// nothing until a field is assigned.
        /// </summary>
        internal OlkOptionButtonEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_ClickDelegate = null;
            this.m_DoubleClickDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_EnterDelegate = null;
            this.m_ExitDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_ChangeDelegate = null;
            this.m_AfterUpdateDelegate = null;
            this.m_BeforeUpdateDelegate = null;
        }

        public void Click() {
            if (this.m_ClickDelegate != null) {
                this.m_ClickDelegate();
            }
        }

        public void DoubleClick() {
            if (this.m_DoubleClickDelegate != null) {
                this.m_DoubleClickDelegate();
            }
        }

        public void MouseDown(OlMouseButton Button, OlShiftState Shift, float X, float Y) {
            if (this.m_MouseDownDelegate != null) {
                this.m_MouseDownDelegate(Button, Shift, X, Y);
            }
        }

        public void MouseMove(OlMouseButton Button, OlShiftState Shift, float X, float Y) {
            if (this.m_MouseMoveDelegate != null) {
                this.m_MouseMoveDelegate(Button, Shift, X, Y);
            }
        }

        public void MouseUp(OlMouseButton Button, OlShiftState Shift, float X, float Y) {
            if (this.m_MouseUpDelegate != null) {
                this.m_MouseUpDelegate(Button, Shift, X, Y);
            }
        }

        public void Enter() {
            if (this.m_EnterDelegate != null) {
                this.m_EnterDelegate();
            }
        }

        /// <summary>
        /// Cancel is passed by ref, so any value a handler writes reaches the COM caller after the
        /// call returns. With no handler, Cancel keeps whatever value the caller passed in.
        /// </summary>
        public void Exit(ref bool Cancel) {
            if (this.m_ExitDelegate != null) {
                this.m_ExitDelegate(ref Cancel);
            }
        }

        /// <summary>
        /// KeyCode is passed by ref, so a handler can replace the key code the caller sees; KeyUp
        /// works the same way.
        /// </summary>
        public void KeyDown(ref int KeyCode, OlShiftState Shift) {
            if (this.m_KeyDownDelegate != null) {
                this.m_KeyDownDelegate(ref KeyCode, Shift);
            }
        }

        /// <summary>
        /// KeyAscii is passed by ref, so a value changed by the handler flows back to the caller.
        /// </summary>
        public void KeyPress(ref int KeyAscii) {
            if (this.m_KeyPressDelegate != null) {
                this.m_KeyPressDelegate(ref KeyAscii);
            }
        }

        public void KeyUp(ref int KeyCode, OlShiftState Shift) {
            if (this.m_KeyUpDelegate != null) {
                this.m_KeyUpDelegate(ref KeyCode, Shift);
            }
        }

        public void Change() {
            if (this.m_ChangeDelegate != null) {
                this.m_ChangeDelegate();
            }
        }

        public void AfterUpdate() {
            if (this.m_AfterUpdateDelegate != null) {
                this.m_AfterUpdateDelegate();
            }
        }

        public void BeforeUpdate(ref bool Cancel) {
            if (this.m_BeforeUpdateDelegate != null) {
                this.m_BeforeUpdateDelegate(ref Cancel);
            }
        }

        /// <summary>
        /// Each event has one public delegate field. A single helper can hold several of them at
        /// once, and each method reads only its own field.
        /// </summary>
        public OlkOptionButtonEvents_ClickEventHandler m_ClickDelegate;
        public OlkOptionButtonEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        public OlkOptionButtonEvents_MouseDownEventHandler m_MouseDownDelegate;
        public OlkOptionButtonEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public OlkOptionButtonEvents_MouseUpEventHandler m_MouseUpDelegate;
        public OlkOptionButtonEvents_EnterEventHandler m_EnterDelegate;
        public OlkOptionButtonEvents_ExitEventHandler m_ExitDelegate;
        public OlkOptionButtonEvents_KeyDownEventHandler m_KeyDownDelegate;
        public OlkOptionButtonEvents_KeyPressEventHandler m_KeyPressDelegate;
        public OlkOptionButtonEvents_KeyUpEventHandler m_KeyUpDelegate;
        public OlkOptionButtonEvents_ChangeEventHandler m_ChangeDelegate;
        public OlkOptionButtonEvents_AfterUpdateEventHandler m_AfterUpdateDelegate;
        public OlkOptionButtonEvents_BeforeUpdateEventHandler m_BeforeUpdateDelegate;
        /// <summary>
        /// The cookie is set to 0 by the constructor and otherwise only stored here; this class
        /// never reads it.
        /// </summary>
        public int m_dwCookie;
    }
}
