namespace AxComControlContainer
{
    /// <summary>
    /// The arguments of the key-down event: the key code and shift state that the control's source
    /// interface passes by reference, so a handler can change them.
    /// </summary>
    public class __EmptyUserControl_KeyDownEvent
    {
        public short keyCode;
        public short shift;

        public __EmptyUserControl_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
}
