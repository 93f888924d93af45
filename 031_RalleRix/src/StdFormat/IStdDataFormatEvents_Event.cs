/*
 * Managed events for a COM source interface. Handlers added to Format, UnFormat or Changed are
 * connected through the provider type in ComEventInterface. They run when the COM object fires
 * those calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace StdFormat
{
    [ComEventInterface(typeof(IStdDataFormatEvents), typeof(IStdDataFormatEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IStdDataFormatEvents_Event
    {
        event IStdDataFormatEvents_FormatEventHandler Format;
        event IStdDataFormatEvents_UnFormatEventHandler UnFormat;
        event IStdDataFormatEvents_ChangedEventHandler Changed;
    }
}
