/*
 * Lists twenty managed events, each typed by its own delegate. They match the methods of
 * IActiveReportEvents one for one in name, order and parameters. The interface is hidden and not
 * COM-visible, so only managed code subscribes through it.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IActiveReportEvents_Event
    {
        event IActiveReportEvents_ReportStartEventHandler ReportStart;
        event IActiveReportEvents_ReportEndEventHandler ReportEnd;
        event IActiveReportEvents_PageStartEventHandler PageStart;
        event IActiveReportEvents_PageEndEventHandler PageEnd;
        event IActiveReportEvents_NoDataEventHandler NoData;
        event IActiveReportEvents_PrintProgressEventHandler PrintProgress;
        event IActiveReportEvents_ErrorEventHandler Error;
        event IActiveReportEvents_ToolbarClickEventHandler ToolbarClick;
        event IActiveReportEvents_TOCClickEventHandler TOCClick;
        event IActiveReportEvents_TOCSelChangeEventHandler TOCSelChange;
        /// <summary>
        /// KeyDown, KeyUp and KeyPress share a ref Int16 first parameter, which lets a handler
        /// change that value for the event's raiser.
        /// </summary>
        event IActiveReportEvents_KeyDownEventHandler KeyDown;
        event IActiveReportEvents_KeyUpEventHandler KeyUp;
        event IActiveReportEvents_KeyPressEventHandler KeyPress;
        event IActiveReportEvents_PrintAbortedEventHandler PrintAborted;
        event IActiveReportEvents_DataInitializeEventHandler DataInitialize;
        /// <summary>
        /// FetchData and hyperLink handlers receive ref parameters, so the values they assign go
        /// back to the code that raised the event.
        /// </summary>
        event IActiveReportEvents_FetchDataEventHandler FetchData;
        event IActiveReportEvents_hyperLinkEventHandler hyperLink;
        event IActiveReportEvents_MouseOverEventHandler MouseOver;
        event IActiveReportEvents_FindProgressEventHandler FindProgress;
        event IActiveReportEvents_PromptDialogClosedEventHandler PromptDialogClosed;
    }
}
