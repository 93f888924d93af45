/*
 * Handler type that receives only a database ID string and has no way to reply.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CDatabase_ConnectionClosedEventHandler([MarshalAs(UnmanagedType.BStr), In] string DatabaseID);
}
