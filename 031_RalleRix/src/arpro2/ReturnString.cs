/*
 * IDispatch COM interface known only by its GUID; it declares no members, so any calls on it go
 * late-bound.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("0C60B5E5-EAED-5EB2-ADB4-309B3710E6A2"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ReturnString
    {
    }
}
