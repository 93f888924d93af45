/*
 * Handler shape for RequestFoundationHelper. Assigning FoundationHelper passes that interface back
 * to the caller through the ref parameter.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [ComVisible(false)]
    public delegate void __CControlEvents_RequestFoundationHelperEventHandler([MarshalAs(UnmanagedType.Interface), In, Out] ref EvmeVio.IFoundationHelper FoundationHelper);
}
