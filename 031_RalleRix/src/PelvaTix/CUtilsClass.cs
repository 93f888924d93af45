/*
 * Declares a COM class of add-on utilities that can be created with new; all its members are
 * extern InternalCall methods forwarded to the COM object, with no managed body. Each method has
 * an explicit DispId, so late-bound IDispatch callers and this early-bound declaration reach the
 * same members. The methods take or return EvmeVio add-on interfaces, MSXML2 DOM nodes, VBA
 * Collections or a SysaFen connection. Several pass strings, add-ons or the connection by ref, so
 * the COM side can hand back replaced values.
 */
namespace PelvaTix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;

    /// <summary>
    /// Same creation and interop attributes as the other classes here. This class implements only
    /// _CUtils and CUtils, with no XML serialization interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6D3E3F17-D848-43F0-B105-E33B8B707D81")]
    public class CUtilsClass : _CUtils, CUtils
    {
        /// <summary>
        /// The result is marshaled as a single BSTR, so callers get one managed string, not a
        /// collection.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetInstalledAddonGuids();
        
        /// <summary>
        /// Both Addon and Create are in/out, so callers must pass variables and should read both
        /// after the call, because the COM object may replace the add-on reference and change the
        /// flag.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SelectAddon([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IAddon Addon, [In, Out] ref bool Create);
        
        /// <summary>
        /// FilePath is optional. When it is omitted, its default goes in and any path the COM
        /// object writes back is discarded, so pass a variable to read the chosen path.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SelectBasedOnAddon([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IAddon Addon, [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string FilePath);
        
        /// <summary>
        /// The add-on goes in only, while DevPrefix is in/out, so a prefix value can be sent in and
        /// an updated one read back from the same variable.
        /// </summary>
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GenerateAddonIdentificationInfo([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DevPrefix);
        
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SelectAddonBrowser([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IAddon Addon, [In, Out] ref bool Create);
        
        /// <summary>
        /// When arguments are omitted, C# passes the declared defaults: LoadModuleList = false and
        /// AskUserOpenParamEditor = true.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ManageAddons([In] bool LoadModuleList = false, [In] bool AskUserOpenParamEditor = true);
        
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ValidateAddonsLicenses();
        
        /// <summary>
        /// ID is passed by ref as a BSTR, so the caller's string variable may be replaced after the
        /// call.
        /// </summary>
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool VerifyAddonLicensingFromID([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ID);
        
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateLanguageAddonsActivation([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddons InstalledAddons);
        
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void UpdateAddonToCurrentVersion();
        
        /// <summary>
        /// The three module sets go in as RalleRix.CModules interface pointers, so the COM side
        /// sees the caller's live objects. The method returns nothing.
        /// </summary>
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DisplayCustomizationInformationForm([In, MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules ExtendedForms, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules DetailForms, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules Reports);
        
        /// <summary>
        /// Both flags are Optional ref with a default of false; if omitted, they go into
        /// temporaries. The returned VBA Collection is indexed from 1.
        /// </summary>
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetAddons([In, Out, Optional, DefaultParameterValue(false)] ref bool ValidateLicenses, [In, Out, Optional, DefaultParameterValue(false)] ref bool ValidateSourceLicense);
        
        /// <summary>
        /// GetAddonFromFile and GetAddonFromDocument both return an EvmeVio.IAddon, one from a file
        /// name and one from an already-parsed DOM document.
        /// </summary>
        [DispId(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IAddon GetAddonFromFile([In, MarshalAs(UnmanagedType.BStr)] string Filename);
        
        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IAddon GetAddonFromDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document);
        
        /// <summary>
        /// The add-on and the target file name both go in only, and the outcome is reported as a
        /// bool.
        /// </summary>
        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ExportAddon([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In, MarshalAs(UnmanagedType.BStr)] string Filename);
        
        /// <summary>
        /// Validate takes both the installed add-on set and the add-on to check. ValidateExisting
        /// defaults to true when omitted.
        /// </summary>
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Validate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddons InstalledAddons, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In] bool ValidateExisting = true);
        
        /// <summary>
        /// Connection is Optional and in/out with no declared default, so a supplied variable may
        /// be replaced by the COM object.
        /// </summary>
        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CommitExtensionModule([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon ExtensionModule, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        
        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetExtensionPriorityAndActivation([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);
        
        /// <summary>
        /// Both comparison methods return EditSetComparisonResult: this one takes an add-on, while
        /// CompareEditSetVersion takes a version string with its minimum and maximum bounds.
        /// </summary>
        [DispId(1610809364)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern EditSetComparisonResult CompareAddonVersion([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);
        
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern EditSetComparisonResult CompareEditSetVersion([In, MarshalAs(UnmanagedType.BStr)] string EditSetVersion, [In, MarshalAs(UnmanagedType.BStr)] string EditSetMinVersion, [In, MarshalAs(UnmanagedType.BStr)] string EditSetMaxVersion);
        
        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CheckVersionAddon([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);
        
        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CheckFileAccess([In, MarshalAs(UnmanagedType.BStr)] string Filename);
        
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool UpdateDisplayLanguage([In, MarshalAs(UnmanagedType.BStr)] string GUID);
        
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SynchronizeUserResources();
        
        /// <summary>
        /// GetAddonId reads a single DOM element, passed in only, and returns an EvmeVio.IAddonId
        /// interface.
        /// </summary>
        [DispId(1610809370)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IAddonId GetAddonId([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// ID is by ref, so the caller's string may be replaced during the lookup.
        /// </summary>
        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IAddon GetAddonFromDB([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ID);
        
        /// <summary>
        /// The connection is optional and in only here, so it is never replaced, unlike in
        /// CommitExtensionModule and SynchronizeAddonChanges.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IBasicAddonInfos GetInstalledAddonsBasicInfo([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);
        
        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IAddons GetInstalledAddons([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);
        
        /// <summary>
        /// Here the connection is required and in/out, so the caller must pass a variable, which
        /// may refer to a different connection afterward.
        /// </summary>
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SynchronizeAddonChanges([In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
    }
}
