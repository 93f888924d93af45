/*
 * Declares the ItemClick and Popup events for .NET subscribers; the interface is hidden in type
 * libraries and not visible to COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CMenuItems_Event
    {
        event __CMenuItems_ItemClickEventHandler ItemClick;
        event __CMenuItems_PopupEventHandler Popup;
    }
}
