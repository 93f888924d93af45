/*
 * Dual COM interface with no members, imported by GUID; TaskbarList derives from it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("56FDF342-FD6D-11D0-958A-006097C9A090"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITaskbarList
    {
    }
}
