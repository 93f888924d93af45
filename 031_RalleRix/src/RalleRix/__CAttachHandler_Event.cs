/*
 * COM-invisible, hidden managed interface with a single AttachmentsChange event for subscribers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CAttachHandler_Event
    {
        event __CAttachHandler_AttachmentsChangeEventHandler AttachmentsChange;
    }
}
