/*
 * Dual COM interface, imported by GUID and declaring no members; UserNotification derives from it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("BA9711BA-5893-4787-A7E1-41277151550B"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IUserNotification
    {
    }
}
