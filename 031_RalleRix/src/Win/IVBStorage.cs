/*
 * Declares an empty dual COM interface that only its GUID identifies. Casting an object to it
 * queries that object for the GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Win
{
    [ComImport, Guid("0000000B-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IVBStorage
    {
    }
}
