/*
 * Dual COM interface imported by its GUID with no members; UserEventTimer builds on it through
 * CoClass.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("0F504B94-6A7A-4D4E-A8DC-33E1F4C1D3E7"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IUserEventTimer
    {
    }
}
