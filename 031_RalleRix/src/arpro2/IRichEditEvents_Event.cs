/*
 * Lists twelve managed rich-edit events, each typed by its own delegate, covering change, click,
 * key, mouse, selection, error and format notifications. The interface is hidden and not
 * COM-visible, so only managed code subscribes through it.
 */
using System;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IRichEditEvents_Event
    {
        event IRichEditEvents_ChangeEventHandler Change;
        event IRichEditEvents_ClickEventHandler Click;
        event IRichEditEvents_DblClickEventHandler DblClick;
        event IRichEditEvents_KeyDownEventHandler KeyDown;
        event IRichEditEvents_KeyUpEventHandler KeyUp;
        event IRichEditEvents_KeyPressEventHandler KeyPress;
        event IRichEditEvents_MouseDownEventHandler MouseDown;
        event IRichEditEvents_MouseMoveEventHandler MouseMove;
        event IRichEditEvents_MouseUpEventHandler MouseUp;
        event IRichEditEvents_SelChangeEventHandler SelChange;
        event IRichEditEvents_ErrorEventHandler Error;
        event IRichEditEvents_FormatChangeEventHandler FormatChange;
    }
}
