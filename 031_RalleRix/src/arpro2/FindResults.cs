/*
 * Declares an empty COM interface that is bound through IDispatch and identified only by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("EF40DE0C-E88E-5141-9484-BC197B4A3441"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface FindResults
    {
    }
}
