/*
 * Declares CAttachHandler over _CAttachHandler and its event interface; because of CoClass, new
 * CAttachHandler() creates a CAttachHandlerClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CAttachHandlerClass))]
    [Guid("8D8B4F0F-60A8-4DAB-8885-1CF10D6EC893")]
    [ComImport]
    public interface CAttachHandler : _CAttachHandler, __CAttachHandler_Event
    {
    }
}
