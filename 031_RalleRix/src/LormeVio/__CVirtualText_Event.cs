/*
 * Adding a Change handler goes through __CVirtualText_EventProvider, which connects to the COM
 * source interface __CVirtualText named by ComEventInterface.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComEventInterface(typeof(__CVirtualText), typeof(__CVirtualText_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CVirtualText_Event
    {
        event __CVirtualText_ChangeEventHandler Change;
    }
}
