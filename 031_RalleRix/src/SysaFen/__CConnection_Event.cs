/*
 * Events ExecuteError and RequestCurrentUserName, matching the two __CConnection sink methods by
 * name and signature; CConnection inherits them.
 */
using System;
using System.Runtime.InteropServices;

namespace SysaFen
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CConnection_Event
    {
        event __CConnection_ExecuteErrorEventHandler ExecuteError;
        event __CConnection_RequestCurrentUserNameEventHandler RequestCurrentUserName;
    }
}
