/*
 * Events InitialFetchComplete, FetchProgress, FetchComplete and FieldsResetted that CRecordset
 * inherits. The interface is hidden from COM and from type-library listings.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using Microsoft.CSharp;

namespace SysaFen
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __CRecordset_Event
    {
        event __CRecordset_InitialFetchCompleteEventHandler InitialFetchComplete;
        event __CRecordset_FetchProgressEventHandler FetchProgress;
        event __CRecordset_FetchCompleteEventHandler FetchComplete;
        event __CRecordset_FieldsResettedEventHandler FieldsResetted;
    }
}
