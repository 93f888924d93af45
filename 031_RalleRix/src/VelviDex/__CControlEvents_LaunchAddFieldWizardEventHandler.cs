/*
 * Handler shape for LaunchAddFieldWizard. Section arrives as an input-only BSTR, so changes to it
 * are not passed back.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [ComVisible(false)]
    public delegate void __CControlEvents_LaunchAddFieldWizardEventHandler([MarshalAs(UnmanagedType.BStr), In] string Section);
}
