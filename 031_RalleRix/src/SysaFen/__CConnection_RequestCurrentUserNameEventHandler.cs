/*
 * Delegate whose handler can set the ref string that the raiser then reads.
 */
using System;
using System.Runtime.InteropServices;

namespace SysaFen
{
    [ComVisible(false)]
    public delegate void __CConnection_RequestCurrentUserNameEventHandler(ref string param0);
}
