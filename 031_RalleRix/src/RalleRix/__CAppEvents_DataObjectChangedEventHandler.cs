/*
 * Handler type describing a change to a data object: its ID, the source form ID, a reason value,
 * the affected data set and a row ID, all input only.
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
    public delegate void __CAppEvents_DataObjectChangedEventHandler([In, MarshalAs(UnmanagedType.BStr)] string DataObjectId, [In, MarshalAs(UnmanagedType.BStr)] string SourceFormID, [In] DataObjectChangedReason Reason, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet, [In] int RowID);
}
