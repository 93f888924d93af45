/*
 * ComEventInterface ties the Split and ResizePanels events to the source interface __CSplitter,
 * and __CSplitter_EventProvider connects each added handler to the COM connection point.
 */
using System;
using System.Runtime.InteropServices;
using System.Diagnostics;
using System.Windows.Forms;

namespace LormeVio
{
    [ComEventInterface(typeof(__CSplitter), typeof(__CSplitter_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CSplitter_Event
    {
        event __CSplitter_SplitEventHandler Split;
        event __CSplitter_ResizePanelsEventHandler ResizePanels;
    }
}
