/*
 * Empty IDispatch COM interface: it gives a type and IID for casts, and its members are reachable
 * only by late binding.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace StdFormat
{
    [ComImport, Guid("912A3FAC-21BE-5380-8B35-5448D760D275"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDataFormatDisp
    {
    }
}
