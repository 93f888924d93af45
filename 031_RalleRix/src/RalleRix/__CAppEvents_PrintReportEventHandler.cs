/*
 * Handler type for printing a report by ID and criteria, with preview, print-dialog and usage-data
 * flags.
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
    /// <summary>
    /// EventProcessed and Success are both by reference, so a handler can set them for the caller
    /// to read once the call returns.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CAppEvents_PrintReportEventHandler([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, MarshalAs(UnmanagedType.BStr)] string Criterias, [In] bool PreviewReport, [In] bool ShowPrintDialog, [In] bool UpdateUsageData, [In, Out] ref bool EventProcessed, [In, Out] ref bool Success, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
}
