/*
 * Declares an empty COM interface that is bound through IDispatch and identified only by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("5535AA28-15A3-5ABC-924E-17DE1ACDAFB4"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ARParameter
    {
    }
}
