/*
 * Surfaces ResetClick to .NET; ComEventInterface routes handler add and remove through
 * __CColumnsInfo_EventProvider for the __CColumnsInfo source.
 */
using System;
using System.Runtime.InteropServices;

namespace DynaGridLib
{
    [ComEventInterface(typeof(__CColumnsInfo), typeof(__CColumnsInfo_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CColumnsInfo_Event
    {
        event __CColumnsInfo_ResetClickEventHandler ResetClick;
    }
}
