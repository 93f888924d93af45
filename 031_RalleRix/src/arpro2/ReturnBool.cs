/*
 * Imports an IDispatch COM interface by GUID; with no declared members, its object can only be
 * reached late-bound.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("7C3D9098-122E-56D2-9F09-3B4549D88A08"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ReturnBool
    {
    }
}
