/*
 * Handler type that takes a report object ID, criteria, preview and print-dialog flags and
 * properties; the by-reference Cancel is the handler's only reply.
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
    public delegate void __CAppEvents_BeforeShowReportEventHandler([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool PreviewReport, [In] bool ShowPrintDialog, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Out] ref bool Cancel);
}
