/*
 * Dual COM interface with no members, imported by GUID; UserEventTimerCallback inherits it and
 * names its coclass.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("E9EAD8E6-2A25-410E-9B58-A9FBEF1DD1A2"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IUserEventTimerCallback
    {
    }
}
