/*
 * new CSectionEvents() creates a CSectionEventsClass; += on it attaches handlers for the 32
 * section events.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(CSectionEventsClass))]
    [Guid("74D918FD-0D45-4B54-BB87-39E51ECBBA7C")]
    [ComImport]
    public interface CSectionEvents : _CSectionEvents, __CSectionEvents_Event
    {
    }
}
