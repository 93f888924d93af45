/*
 * Declares COM interfaces for an extension module and a language-tag validator, plus delegates for
 * application events that return answers through ref parameters. Calls are bound by the DispIds
 * shown, so each must match the component's numbering.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [Guid("7A6699C3-ADA3-4022-ACEC-B26EDF253D65")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CExtensionModule
    {
        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Deserialize([MarshalAs(UnmanagedType.BStr)][In] string XML);

        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ValidateXMLContents([MarshalAs(UnmanagedType.Interface)][In] MSXML2.IXMLDOMElement Element);

        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void IncrementRevision();

        /// <summary>
        /// Each argument is optional. When omitted, the callee sees DaysLeft -1 and both flags
        /// false. All three are [In][Out] by reference, so callers who want results must pass their
        /// own variables and read them after the call.
        /// </summary>
        [DispId(1610809370)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ValidateUserLicense([In] [Out] [Optional] [DefaultParameterValue(-1)] ref int DaysLeft, [In][Out][Optional][DefaultParameterValue(false)] ref bool SourceAccess, [In][Out][Optional][DefaultParameterValue(false)] ref bool AddOnOwner);

        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReturnPluginAccessData([MarshalAs(UnmanagedType.BStr)][In] string GUID, [MarshalAs(UnmanagedType.BStr)][In] string PrivateKey, [In][Out] ref DateTime ExpirationDate, [MarshalAs(UnmanagedType.BStr)][In][Out] ref string PluginType, [In][Out] ref bool CheckTrialDayLeft);

        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int RetrieveDaysLeft();
    }

    /// <summary>
    /// There is no InterfaceType attribute, so the runtime treats this interface as dual, the
    /// default for imported interfaces.
    /// </summary>
    [Guid("28388798-292E-40F3-AB67-0BA088DB6093")]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _CLangTagValidatorHelper
    {
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Validate([MarshalAs(UnmanagedType.BStr)][In] string Value, [In] bool ValidateWithDatabase = false);

        /// <summary>
        /// The control is passed as IDispatch by reference, so the call may hand a different object
        /// back in Contrl.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SetEmptyLangTag([MarshalAs(UnmanagedType.IDispatch)][In][Out] ref object Contrl, [In] bool ReplaceOldXMLTag = false);

        /// <summary>
        /// Returns a VARIANT as object, so callers must check its runtime type before using it.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object DoFullValidation([MarshalAs(UnmanagedType.BStr)][In] string Value, [In] bool UserMsgBox = true);
    }

    /// <summary>
    /// With several subscribers, each handler receives the same Result variable in turn, so the
    /// last handler to write it decides the value the raiser reads.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CAppEvents_IsDesignerTrialModeEventHandler([In][Out] ref bool Result);

    /// <summary>
    /// Both arguments are by reference, so a handler can set Override and pick a DesignerEdition in
    /// the same call.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CAppEvents_OverrideDesignerEditionEventHandler([In][Out] ref bool Override, [In][Out] ref DesignerEditionEnum DesignerEdition);

    [ComVisible(false)]
    public delegate void __CAppEvents_ShowSynergyUpgradeMessageEventHandler();

    [ComVisible(false)]
    public delegate void __CAppEvents_ValidateCustomizationExpiryDateEventHandler([In][Out] ref bool Result);
}
