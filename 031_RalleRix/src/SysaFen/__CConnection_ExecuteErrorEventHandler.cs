/*
 * Delegate matching __CConnection.ExecuteError: an int and three strings, all passed in.
 */
using System;
using System.Runtime.InteropServices;

namespace SysaFen
{
    [ComVisible(false)]
    public delegate void __CConnection_ExecuteErrorEventHandler(int param0, string param1, string param2, string param3);
}
