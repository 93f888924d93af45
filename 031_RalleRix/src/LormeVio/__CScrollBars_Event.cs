/*
 * Declares Scroll and Change events for .NET handlers, hidden from COM and from type-library
 * browsing.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CScrollBars_Event
    {
        event __CScrollBars_ScrollEventHandler Scroll;
        event __CScrollBars_ChangeEventHandler Change;
    }
}
