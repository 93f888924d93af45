/*
 * Dual COM interface imported by its GUID; it declares no methods or properties.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("148BD52B-A2AB-11CE-B11F-00AA00530503"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITaskTrigger
    {
    }
}
