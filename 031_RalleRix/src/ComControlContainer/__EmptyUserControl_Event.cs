/*
 * Surfaces the COM KeyDown event to .NET handlers; ComVisible(false) hides it from COM.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ComControlContainer
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __EmptyUserControl_Event
    {
        event __EmptyUserControl_KeyDownEventHandler KeyDown;
    }
}
