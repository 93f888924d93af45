/*
 * Reports a parse failure: errorCode is 0 when there is none, reason describes the failure, and
 * line and linepos locate it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("3EFAA426-272F-11D2-836F-0000F87A7782"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMParseError
    {
        [DispId(0)]
        int errorCode { get; }
        [DispId(180)]
        string reason { get; }
        [DispId(182)]
        int line { get; }
        [DispId(183)]
        int linepos { get; }
    }
}
