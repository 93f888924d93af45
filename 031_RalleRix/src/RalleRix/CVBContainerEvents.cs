/*
 * Joins the _CVBContainerEvents methods and the __CVBContainerEvents_Event events, so new
 * CVBContainerEvents() gives a CVBContainerEventsClass exposing both.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CVBContainerEventsClass))]
    [Guid("2BBE844F-398A-475A-BCFB-60DDC396434C")]
    [ComImport]
    public interface CVBContainerEvents : _CVBContainerEvents, __CVBContainerEvents_Event
    {
    }
}
