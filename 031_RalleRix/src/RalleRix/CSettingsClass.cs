/*
 * Exposes a COM settings object to .NET. Every member is extern with runtime InternalCall, so the
 * CLR forwards each call to the COM class named by the Guid, and this wrapper keeps no state of
 * its own. Values are read with GetSetting and written with LetSetting, both keyed by a DalbeDor
 * value and carried as VARIANTs. ShowEditor and IsSettingAvailableDisconnected work on the same
 * settings object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so late-bound clients reach
    /// these members only through _CSettings and CSettings.
    /// </summary>
    [ComImport]
    [Guid("8F978995-E1C0-4573-B038-CA5AC61413C0")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSettingsClass : _CSettings, CSettings
    {
        public virtual extern string DataPath { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [DispId(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetSetting([In] DalbeDor Setting);

        /// <summary>
        /// InitialCategory and InitialSubCategory default to an empty string when omitted, while
        /// Section is optional but declares no default value.
        /// </summary>
        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Optional][MarshalAs(UnmanagedType.Interface)] CParamEditorParameters Parameters, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string InitialCategory, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string InitialSubCategory, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Section);

        /// <summary>
        /// Value is marshalled as a VARIANT, so the object passed must be of a .NET type that COM
        /// interop can convert.
        /// </summary>
        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool LetSetting([In] DalbeDor Setting, [In][MarshalAs(UnmanagedType.Struct)] object Value);

        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool IsSettingAvailableDisconnected([In] DalbeDor Setting);
    }
}
