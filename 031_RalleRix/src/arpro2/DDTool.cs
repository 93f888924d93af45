/*
 * Declares an empty COM interface that is bound through IDispatch and identified only by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("88E29C02-A014-5BAC-AF98-6C5660893F52"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DDTool
    {
    }
}
