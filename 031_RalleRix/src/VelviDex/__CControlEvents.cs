/*
 * Describes the dispatch-only event interface that a COM control raises, together with the
 * delegate types used to subscribe to four of its events. Because the interface is
 * InterfaceIsIDispatch, each event is invoked by its DispId, 1 through 11, rather than by vtable
 * slot, so these numbers must match the control's type library. Several events pass ref arguments
 * such as Result, KeyCode or a data-source object, and a handler writes into them to send an
 * answer back to the control. The type-library flags mark the interface as hidden and
 * nonextensible.
 */
#pragma warning disable 1591

namespace VelviDex
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("EC2AF623-753E-4E94-AE24-F97AD42466DC")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
    public interface __CControlEvents
    {
        /// <summary>
        /// PreserveSig keeps the raw COM signature, so the interop layer does not turn the call's
        /// result into a managed exception; Control is passed by ref as an IDispatch reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void EndFadeFx([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Control);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void ValueChange([MarshalAs(UnmanagedType.IDispatch), In, Out] ref object Control);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void Validate([MarshalAs(UnmanagedType.BStr), In] string DataField);

        /// <summary>
        /// DataSource, TargetMemberName and Criterias arrive as read-only BSTRs. DataSourceObject
        /// is the only In/Out argument, so it is the one through which a handler can hand an object
        /// back to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void RequestDataSource([MarshalAs(UnmanagedType.BStr), In] string DataSource, [MarshalAs(UnmanagedType.BStr), In] string TargetMemberName, [MarshalAs(UnmanagedType.BStr), In] string Criterias, [MarshalAs(UnmanagedType.Interface), In, Out] ref EvmeVio.IDataSource DataSourceObject);

        /// <summary>
        /// KeyCode is a 16-bit value passed by ref, so a handler's change to it is returned to the
        /// control; ShiftState is read-only.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(5)]
        void KeyDown([In, Out] ref System.Int16 KeyCode, [In] System.Int16 ShiftState);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(6)]
        void LockNotifications([In] bool Value);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(7)]
        void ShowAssociatedForm([MarshalAs(UnmanagedType.BStr), In] string FormID);

        /// <summary>
        /// Value is marshalled as a VARIANT, so one parameter can carry any kind of value. Result
        /// is the only In/Out argument and carries the handler's answer back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(8)]
        void ValidateValue([MarshalAs(UnmanagedType.Struct), In] object Value, [In] EvmeVio.DataTypeEnum DataType, [In] int MaxDecimalPart, [In] bool IsFinalValue, [In] bool RoundValueAsNeeded, [In, Out] ref bool Result);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(9)]
        void RequestFoundationHelper([MarshalAs(UnmanagedType.Interface), In, Out] ref EvmeVio.IFoundationHelper FoundationHelper);

        /// <summary>
        /// Control and Action both arrive as IDispatch references; Result is passed by ref so the
        /// handler can report back.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(10)]
        void ExecuteAction([MarshalAs(UnmanagedType.IDispatch), In] object Control, [MarshalAs(UnmanagedType.IDispatch), In] object Action, [In, Out] ref bool Result);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        void LaunchAddFieldWizard([MarshalAs(UnmanagedType.BStr), In] string Section);
    }

    /// <summary>
    /// The four delegates mirror ExecuteAction, KeyDown, LockNotifications and ValidateValue and
    /// keep their ref parameters unchanged; ComVisible(false) keeps them out of what COM sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CControlEvents_ExecuteActionEventHandler([MarshalAs(UnmanagedType.IDispatch), In] object Control, [MarshalAs(UnmanagedType.IDispatch), In] object Action, [In, Out] ref bool Result);

    [ComVisible(false)]
    public delegate void __CControlEvents_KeyDownEventHandler([In, Out] ref System.Int16 KeyCode, [In] System.Int16 ShiftState);

    [ComVisible(false)]
    public delegate void __CControlEvents_LockNotificationsEventHandler([In] bool Value);

    [ComVisible(false)]
    public delegate void __CControlEvents_ValidateValueEventHandler([MarshalAs(UnmanagedType.Struct), In] object Value, [In] EvmeVio.DataTypeEnum DataType, [In] int MaxDecimalPart, [In] bool IsFinalValue, [In] bool RoundValueAsNeeded, [In, Out] ref bool Result);
}
