/*
 * Handler type carrying one message string as a BSTR; the handler cannot send anything back to the
 * caller.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.Win32;
using System.Security.Permissions;
using System.Data;

namespace RalleRix
{
    [ComVisible(false)]
    public delegate void __CAppEvents_DisplayInfoEventHandler([In, MarshalAs(UnmanagedType.BStr)] string Message);
}
