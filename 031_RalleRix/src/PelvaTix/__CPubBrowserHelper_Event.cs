/*
 * Exposes the helper's COM events to C#. ComEventInterface ties them to the source interface
 * __CPubBrowserHelper, with __CPubBrowserHelper_EventProvider connecting the handlers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace PelvaTix
{
    [ComEventInterface(typeof(__CPubBrowserHelper), typeof(__CPubBrowserHelper_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CPubBrowserHelper_Event
    {
        event __CPubBrowserHelper_DisplayBrowserEventHandler DisplayBrowser;
        event __CPubBrowserHelper_DisplayVideoEventHandler DisplayVideo;
    }
}
