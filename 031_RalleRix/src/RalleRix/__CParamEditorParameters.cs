/*
 * Declares a COM dispatch interface of 21 members that a parameter editor calls on its listener.
 * The calls cover loading, saving, displaying and supplying values for CParamEditorParameter
 * objects, plus a few editor-wide steps such as saving everything or recalculating the layout.
 * Most members pass the parameter as an input interface. Several add ref arguments through which
 * the listener returns a decision or a value. After the interface come delegate types that copy
 * the parameter lists of 15 of these members.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace RalleRix
{
    /// <summary>
    /// DispIds run without gaps from 1 to 21, though some are written in hex. For example, 0x10 is
    /// 16 and 0x13 is 19, then decimal 20 follows, and 0x15 is 21. They must match the type
    /// library, since dispatch looks members up by these numbers.
    /// </summary>
    [ComImport, Guid("018EABC3-F49A-4966-AB11-C4AB88C8FC1E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible)]
    public interface __CParamEditorParameters
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void AfterSaveAll();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void AfterParameterLoad([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void AfterParameterSave([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void SavingParameter([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void AfterParameterUpdated([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void BeforeSaveAll([In, Out] ref bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void BeforeParameterDisplay([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void RequestCustomEdit([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void RequestCustomDisplayValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.BStr), In, Out] ref string DisplayValue);
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void LoadVirtualParameterValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.Struct), In, Out] ref object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void SaveVirtualParameterValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        void RequestValueList([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestFileInfo([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.BStr), In, Out] ref string DefaultExt, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Filter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        void RequestDefaultValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        void RequestIsDatabaseSetting([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Value);
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ReadValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Value);
        [DispId(0x11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WriteValue([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [MarshalAs(UnmanagedType.BStr), In] string Value);
        [DispId(0x12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RequestAvailableDisconnected([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x13)]
        void RequestIcon([In] DataLocationEnum DataLocation, [MarshalAs(UnmanagedType.BStr), In] string IconName, [MarshalAs(UnmanagedType.Interface), In, Out] ref StdPicture Icon);
        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeShowParamEditor();
        [DispId(0x15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeRecalcLayout();
    }

    /// <summary>
    /// Delegates exist for only some interface members. None is declared for
    /// RequestCustomDisplayValue, LoadVirtualParameterValue, RequestFileInfo, ReadValue, WriteValue
    /// or RequestIcon.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_AfterParameterLoadEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_AfterParameterSaveEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_AfterParameterUpdatedEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_AfterSaveAllEventHandler();

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_BeforeParameterDisplayEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_BeforeRecalcLayoutEventHandler();

    /// <summary>
    /// Mirrors BeforeSaveAll, and Cancel is passed by reference so the handler's assignment is
    /// visible to its caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_BeforeSaveAllEventHandler([In, Out] ref bool Cancel);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_BeforeShowParamEditorEventHandler();

    /// <summary>
    /// Value is passed by reference, so the handler answers by assigning it rather than by a return
    /// value.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestAvailableDisconnectedEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Value);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestCustomEditEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestDefaultValueEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestIsDatabaseSettingEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Value);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_RequestValueListEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    [ComVisible(false)]
    public delegate void __CParamEditorParameters_SaveVirtualParameterValueEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter);

    /// <summary>
    /// Same shape as SavingParameter: the parameter is input only, while Cancel is read and written
    /// through the reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CParamEditorParameters_SavingParameterEventHandler([MarshalAs(UnmanagedType.Interface), In] CParamEditorParameter Parameter, [In, Out] ref bool Cancel);
}
