/*
 * Describes the twenty dispatch calls a report object makes, from ReportStart to
 * PromptDialogClosed. Because the interface is IDispatch-only, each call is matched to a method by
 * its DispId, 1 through 20, not by name or position. Renumbering a DispId therefore detaches that
 * method from the call. PreserveSig keeps every signature as written, with no HRESULT rewriting,
 * and InternalCall marks the methods as having no managed body. IActiveReportEvents_Event lists
 * the same twenty names with the same parameter lists.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;
using System.Collections;

namespace arpro2
{
    [ComImport, Guid("82282822-C017-11D0-A87C-00A0C90F29FC"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IActiveReportEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void ReportStart();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ReportEnd();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void PageStart();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void PageEnd();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void NoData();
        /// <summary>
        /// PrintProgress passes one int by value, so nothing flows back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void PrintProgress(int param0);
        /// <summary>
        /// Error carries seven parameters: an Int16, a ReturnString object, an int, two strings,
        /// another int and a ReturnBool object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void Error(Int16 param0,ReturnString param1,int param2,string param3,string param4,int param5,ReturnBool param6);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void ToolbarClick(DDTool param0);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void TOCClick(Int16 param0,int param1,int param2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void TOCSelChange(int param0);
        /// <summary>
        /// KeyDown and KeyUp take their first Int16 by ref, so a value the handler writes there is
        /// seen by the caller. The second Int16 is input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void KeyDown(ref Int16 param0,Int16 param1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        void KeyUp(ref Int16 param0,Int16 param1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        void KeyPress(ref Int16 param0);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        void PrintAborted();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        void DataInitialize();
        /// <summary>
        /// FetchData takes its bool by ref, so the implementer can set a flag that the caller reads
        /// after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
        void FetchData(ref bool param0);
        /// <summary>
        /// hyperLink passes its string by ref, so an implementer may replace the text the caller
        /// receives.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
        void hyperLink(Int16 param0,ref string param1);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
        void MouseOver(int param0,int param1,string param2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        void FindProgress(FindResults param0);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        void PromptDialogClosed(bool param0);
    }
}
