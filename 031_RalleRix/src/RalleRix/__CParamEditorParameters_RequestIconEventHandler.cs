/*
 * Handler delegate taking a DataLocationEnum and an icon name by value, with the StdPicture Icon
 * by reference so the handler can supply it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestIconEventHandler([In] DataLocationEnum DataLocation, [MarshalAs(UnmanagedType.BStr), In] string IconName, [MarshalAs(UnmanagedType.Interface), In, Out] ref StdPicture Icon);
}
