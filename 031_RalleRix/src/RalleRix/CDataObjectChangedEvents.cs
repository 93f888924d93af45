/*
 * Enumerable COM interface joining _CDataObjectChangedEvents with
 * __CDataObjectChangedEvents_Event; new CDataObjectChangedEvents() creates a
 * CDataObjectChangedEventsClass through the CoClass attribute.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CDataObjectChangedEventsClass))]
    [Guid("490132E0-3392-5FE4-A0CE-47F2296808F2")]
    [ComImport]
    public interface CDataObjectChangedEvents : _CDataObjectChangedEvents, __CDataObjectChangedEvents_Event, IEnumerable
    {
    }
}
