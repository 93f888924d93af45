/*
 * Handler type that receives a database name and a server name as BSTR strings, input only.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CDatabase_ConnectingEventHandler([MarshalAs(UnmanagedType.BStr), In] string DatabaseName, [MarshalAs(UnmanagedType.BStr), In] string ServerName);
}
