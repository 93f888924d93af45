/*
 * Dual COM interface imported by its GUID, declaring no members for calls through it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("9BFBBC02-EFF1-101A-84ED-00AA00341D07"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IPropertyNotifySink
    {
    }
}
