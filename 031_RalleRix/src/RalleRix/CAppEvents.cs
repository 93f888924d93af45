/*
 * Declares CAppEvents over _CAppEvents and the __CAppEvents_Event events; because of CoClass, new
 * CAppEvents() creates a CAppEventsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CAppEventsClass))]
    [Guid("235753BC-0A83-4C33-8767-3BDAD4A858D1")]
    [ComImport]
    public interface CAppEvents : _CAppEvents, __CAppEvents_Event
    {
    }
}
