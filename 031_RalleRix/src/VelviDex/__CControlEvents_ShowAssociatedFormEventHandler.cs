/*
 * Handler shape for ShowAssociatedForm, which receives FormID as an input-only BSTR string.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [ComVisible(false)]
    public delegate void __CControlEvents_ShowAssociatedFormEventHandler([MarshalAs(UnmanagedType.BStr), In] string FormID);
}
