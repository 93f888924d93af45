/*
 * Lets .NET code handle the COM DisplayEventEditor event with += and -=; ComEventInterface routes
 * subscription through __CDynaCoolBarEditor_EventProvider against the __CDynaCoolBarEditor source
 * interface, and ComVisible(false) hides it from COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using MSXML2;
using EvmeVio;
using RalleRix;
using LormeVio;

namespace BelraRen
{
    [ComEventInterface(typeof(__CDynaCoolBarEditor), typeof(__CDynaCoolBarEditor_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CDynaCoolBarEditor_Event
    {
        event __CDynaCoolBarEditor_DisplayEventEditorEventHandler DisplayEventEditor;
    }
}
