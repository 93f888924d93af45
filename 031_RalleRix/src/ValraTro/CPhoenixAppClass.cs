/*
 * Forwards calls to a COM application object: methods take edition values, text IDs and optional
 * flags or connections, and five read-only properties hand out the title, the edition and the
 * Declares, Settings and Company objects. Every member is extern, so all results come from the COM
 * component.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("F65EEB63-F4E1-48DD-AD42-9580F29453BB")]
    [ComImportAttribute()]
    public class CPhoenixAppClass : _CPhoenixApp, CPhoenixApp
    {
        [DispIdAttribute(1610809375)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void OverrideEdition([In()] SyraLia.PhoenixEditionOverrideEnum OverrideEdition);

        /// <summary>
        /// Culture is [Optional] without a default, so omitting it passes null, the default of an
        /// interface type.
        /// </summary>
        [DispIdAttribute(1610809379)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern string GetText([In()] int ID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

        [DispIdAttribute(1610809385)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern string GetEditionDisplayName([In()] SyraLia.PhoenixEditionEnum Edition, [In()] bool IsPlatinum, [In()] bool IsEnterpriseSQL);

        [DispIdAttribute(1610809416)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool IsPerpetualInventoryEnabled();

        /// <summary>
        /// Omitting both arguments sends false and null, per C#'s rule for [Optional] parameters
        /// without a stated default.
        /// </summary>
        [DispIdAttribute(1610809417)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSegmentsUsable([In()] [Optional()] bool ForceUpdate, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection CustomConnection);

        /// <summary>
        /// Omitting SkipMorePower sends false.
        /// </summary>
        [DispIdAttribute(1610809418)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool IsExcelAddInLicensed([In()] bool SkipMorePower = false);

        [DispIdAttribute(1610809419)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CheckAddInsReg();

        [DispIdAttribute(1610809420)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void SaveEvaluationPeriodFiles();

        [DispIdAttribute(1610809421)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void StopClientServerLicChk();
        /// <summary>
        /// These properties have only InternalCall getters, so .NET code can read but not assign
        /// them; each read is a COM call, so keep the result when using it repeatedly.
        /// </summary>
        public virtual extern string TordezoTitle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::SyraLia.PhoenixEditionEnum Edition { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::ValraTro._CDeclares Declares { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::ValraTro.CSettings Settings { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::ValraTro.CCompany Company { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
