/*
 * Declares an empty COM interface that is bound through IDispatch and identified only by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("6E5CFDFD-3EE8-531F-8D2F-2368033FEC49"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ActiveReport
    {
    }
}
