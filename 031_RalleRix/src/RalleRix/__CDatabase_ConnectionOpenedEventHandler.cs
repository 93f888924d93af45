/*
 * Handler type whose Result flag and CLoginInfo are both by reference, so handlers can change
 * either.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CDatabase_ConnectionOpenedEventHandler([In, Out] ref bool Result, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CLoginInfo LoginInfo);
}
