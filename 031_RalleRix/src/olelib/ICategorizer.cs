/*
 * Dual COM interface imported by GUID with no members; TimeCategorizer derives from it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("A3B14589-9174-49A8-89A3-06A1AE2B9BA7"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICategorizer
    {
    }
}
