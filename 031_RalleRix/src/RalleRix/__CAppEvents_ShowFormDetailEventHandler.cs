/*
 * Handler type that takes an object ID, modal flag and criteria, and answers through the
 * by-reference EventProcessed and Success flags.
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
    public delegate void __CAppEvents_ShowFormDetailEventHandler([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In] bool Modal, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Out] ref bool EventProcessed, [In, Out] ref bool Success);
}
