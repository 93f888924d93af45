/*
 * Declares the callback signature, sender plus event argument, for KeyDown handlers.
 */
namespace AxComControlContainer
{
    public delegate void __EmptyUserControl_KeyDownEventHandler(object sender, __EmptyUserControl_KeyDownEvent e);
}
