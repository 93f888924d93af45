/*
 * Declares a COM proxy that reads and writes settings in two ways. One is by a
 * DynaPhoenixAppSettings value through GetSetting and LetSetting, and the other is by a section
 * and key string pair through GetCustomSetting and LetCustomSetting. Reads come back as a VARIANT
 * mapped to object. Writes take their value the same way and return a bool.
 * IsSettingAvailableDisconnected also takes a DynaPhoenixAppSettings value and returns a bool.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("8FBE4F1D-9BFB-4F28-B352-A4456D1A99F7"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CSettingsClass : _CSettings, CSettings
    {
        /// <summary>
        /// Only Section is required. Key is optional and declares no default.
        /// </summary>
        [DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DeleteSetting([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Key);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetSetting([In] ValraTro.DynaPhoenixAppSettings Setting);
        [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool LetSetting([In] ValraTro.DynaPhoenixAppSettings Setting, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// IsBoolean and UseDBKey default to false. When a C# caller omits Default, it reaches COM
        /// as a missing argument rather than as null.
        /// </summary>
        [DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetCustomSetting([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Key, [Optional, DefaultParameterValue(false), In] bool IsBoolean, [Optional, In, DefaultParameterValue(false)] bool UseDBKey, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Default);
        [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool LetCustomSetting([In, MarshalAs(UnmanagedType.BStr)] string Section, [In, MarshalAs(UnmanagedType.BStr)] string Key, [In] bool IsBoolean, [In] bool UseDBKey, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSettingAvailableDisconnected([In] ValraTro.DynaPhoenixAppSettings Setting);
    }
}
