/*
 * Handler shape for EndFadeFx. Control is passed as an IDispatch by reference, so a handler may
 * replace it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [ComVisible(false)]
    public delegate void __CControlEvents_EndFadeFxEventHandler([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Control);
}
