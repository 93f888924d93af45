/*
 * Wraps a COM helper for trial and demo editions. Its methods take edition enums and database
 * connections, and they return success flags, paths, counts or edition values. Every member is an
 * extern stub that dispatches to the native component.
 */
namespace ValraTro
{
    using SysaFen;
    using SyraLia;
    using LormeVio;
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("A72F269C-F098-4A6B-B7C3-3F4B6393F9D7"), ComImport, ClassInterface((short) 0)]
    public class CTrialHelperClass : _CTrialHelper, CTrialHelper
    {
        /// <summary>
        /// The connection is passed by reference, so the component may hand back a different
        /// connection object. ForceEdition defaults to false when omitted. Progress is passed by
        /// value as an interface reference.
        /// </summary>
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool PrepareTrial([In] PhoenixEditionOverrideEnum Edition, [Out, MarshalAs(UnmanagedType.Interface), In] ref CConnection Connection, [MarshalAs(UnmanagedType.Interface), In] IProgress Progress, [In] PhoenixSpecializedEditionEnum SpecializedEdition, [In, Optional, DefaultParameterValue(false)] bool ForceEdition);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool RestoreFreeTrialMode();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PrepareTrialAppRestart([In] bool ShowMessage, [In, MarshalAs(UnmanagedType.BStr)] string CustomMessage);
        /// <summary>
        /// Takes the same edition, connection and progress arguments as PrepareTrial, but has no
        /// specialized-edition or force options.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        public virtual extern bool PrepareTrialDB([In] PhoenixEditionOverrideEnum Edition, [Out, MarshalAs(UnmanagedType.Interface), In] ref CConnection Connection, [MarshalAs(UnmanagedType.Interface), In] IProgress Progress);
        /// <summary>
        /// The path returns as a BSTR. Silent is simply forwarded to the component along with the
        /// edition.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTrialDBFullPath([In] PhoenixEditionOverrideEnum Edition, [In] bool Silent);
        /// <summary>
        /// Create and Silent are forwarded unchanged, and the result returns as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDemoDBFullPath([In] PhoenixEditionOverrideEnum Edition, [In] bool Create, [In] bool Silent);
        /// <summary>
        /// Takes the connection by value, unlike the Prepare methods, so the caller's reference
        /// cannot be replaced.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetTransactionCount([MarshalAs(UnmanagedType.Interface), In] CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        public virtual extern bool HasARegisteredKey();
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern PhoenixSpecializedEditionEnum GetGoldSpecializedEdition();
        [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSpecializedAssociatedParamName([In] PhoenixSpecializedEditionEnum SpecializedEdition);
        /// <summary>
        /// This is a parameterized COM property that has no C# property declaration. Callers
        /// therefore invoke get_IsDemoDb(connection) directly.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030001)]
        public virtual extern bool get_IsDemoDb([In, MarshalAs(UnmanagedType.Interface)] CConnection Connection);
    }
}
