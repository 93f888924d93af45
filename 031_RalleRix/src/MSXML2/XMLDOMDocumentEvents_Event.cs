/*
 * Declares no events; the interface is hidden and not visible to COM.
 */
using System;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface XMLDOMDocumentEvents_Event
    {
    }
}
