/*
 * Declares a COM dispatch interface with two calls, plus a delegate with the same parameter list
 * for each. One call passes the active CEvent. The other asks whether an IAction may run.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport, Guid("1EA24F60-2F55-4D09-98F9-84A4A6CBA450"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void RaisingEvent([MarshalAs(UnmanagedType.Interface), In] CEvent ActiveEvent);
        /// <summary>
        /// ForceExecutionOnNoRecord is input only. AllowBeep and Result go both ways, so whatever
        /// the handler assigns to them is what the COM caller reads back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void CanExecuteAction([MarshalAs(UnmanagedType.Interface), In] IAction Action, [In] bool ForceExecutionOnNoRecord, [In, Out] ref bool AllowBeep, [In, Out] ref bool Result);
    }

    [ComVisible(false)]
    public delegate void __CEvents_CanExecuteActionEventHandler([MarshalAs(UnmanagedType.Interface), In] IAction Action, [In] bool ForceExecutionOnNoRecord, [In, Out] ref bool AllowBeep, [In, Out] ref bool Result);

    [ComVisible(false)]
    public delegate void __CEvents_RaisingEventEventHandler([MarshalAs(UnmanagedType.Interface), In] CEvent ActiveEvent);
}
