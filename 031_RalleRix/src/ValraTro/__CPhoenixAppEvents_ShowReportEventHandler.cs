using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.Expando;
using System.Security;

namespace ValraTro
{
    /// <summary>
    /// The handler type for ShowReport: it gets a report ID, start and end dates, a date option and
    /// three flags, and it can replace Properties and set IsPhoenixReport, both of which go back to
    /// the raiser by reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CPhoenixAppEvents_ShowReportEventHandler([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In] DateTime StartPeriod, [In] DateTime EndPeriod, [In] SyraLia.DateListEnum DateOption, [In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties, [In] bool UpdateUsageData, [In, Out] ref bool IsPhoenixReport, [In] bool ShownFromDrillDown);
}
