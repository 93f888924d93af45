/*
 * Declares the PropertyChanged and RequestEdit events for .NET subscribers; the interface is
 * marked hidden and is not visible to COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CPropNotifier_Event
    {
        event __CPropNotifier_PropertyChangedEventHandler PropertyChanged;
        event __CPropNotifier_RequestEditEventHandler RequestEdit;
    }
}
