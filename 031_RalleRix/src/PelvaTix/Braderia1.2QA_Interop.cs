/*
 * Declares the _CUtils COM interface, through which managed code calls routines that take and
 * return EvmeVio add-on interfaces, MSXML documents and elements, file names as BSTRs and optional
 * SysaFen connections. Every member is an extern declaration with no body, and calls reach
 * whatever COM object is cast to this interface. Many members pass arguments by ref with In and
 * Out, so callers must read those variables after the call as well as the return value.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace PelvaTix
{
    /// <summary>
    /// This is a dual interface. Without PreserveSig, a failing HRESULT becomes an exception and
    /// the retval becomes the C# return value. Vtable calls follow declaration order, so moving,
    /// adding or removing a member shifts every later slot and sends calls to the wrong method.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("A4E69C04-5599-44FE-905B-6D5D1E1B1BE0")]
    public interface _CUtils
    {
        /// <summary>
        /// Returns a single BSTR rather than a collection, so any splitting into items is left to
        /// the caller.
        /// </summary>
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetInstalledAddonGuids();

        /// <summary>
        /// Addon and Create are both In/Out by ref, so the COM side can replace the add-on
        /// reference and change the flag; read both after the call, not only the bool result.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SelectAddon([In, Out, MarshalAs(UnmanagedType.Interface)]ref EvmeVio.IAddon Addon, [In, Out]ref bool Create);

        /// <summary>
        /// FilePath is an Optional ref BSTR with its default recorded in metadata; whatever the COM
        /// side writes to it comes back to the caller.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SelectBasedOnAddon([In, Out, MarshalAs(UnmanagedType.Interface)]ref EvmeVio.IAddon Addon, [Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] [In, Out]ref string FilePath);
        /// <summary>
        /// DevPrefix is In/Out, so the string passed in may be replaced on return.
        /// </summary>
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool GenerateAddonIdentificationInfo([In, MarshalAs(UnmanagedType.Interface)]EvmeVio.IAddon Addon, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DevPrefix);
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SelectAddonBrowser([In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IAddon Addon, [In, Out] ref bool Create);
        /// <summary>
        /// The defaults, false and true, are compiled into callers that omit them.
        /// </summary>
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ManageAddons([In] bool LoadModuleList = false, [In]bool AskUserOpenParamEditor = true);
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        bool ValidateAddonsLicenses(); 

        /// <summary>
        /// ID is passed by ref as In/Out, so the caller's string can change even though the method
        /// returns only a bool.
        /// </summary>
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool VerifyAddonLicensingFromID([In, Out, MarshalAs(UnmanagedType.BStr)]ref string ID);
        
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateLanguageAddonsActivation([In, MarshalAs(UnmanagedType.Interface)]EvmeVio.IAddons InstalledAddons);

        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateAddonToCurrentVersion();

        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DisplayCustomizationInformationForm([In, MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules ExtendedForms, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules DetailForms,
         [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CModules Reports);

        /// <summary>
        /// Both flags are Optional ref bools defaulting to false, and values written by the COM
        /// side come back in the caller's variables. The result is a VBA.Collection of untyped
        /// items.
        /// </summary>
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)] VBA.Collection GetAddons([In, Out, Optional, DefaultParameterValue(false)]ref bool ValidateLicenses, [In, Out, Optional, DefaultParameterValue(false)]ref bool ValidateSourceLicense);

        [DispId(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon GetAddonFromFile([In, MarshalAs(UnmanagedType.BStr)] string Filename);

        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon GetAddonFromDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document); 

        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ExportAddon([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In, MarshalAs(UnmanagedType.BStr)] string Filename);

        /// <summary>
        /// ValidateExisting defaults to true for callers that omit it.
        /// </summary>
        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Validate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddons InstalledAddons, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [In] bool ValidateExisting = true);

        /// <summary>
        /// Connection is Optional and passed by ref with In and Out, so the caller may see a
        /// different connection object after the call returns.
        /// </summary>
        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CommitExtensionModule([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon ExtensionModule, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);

        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        void SetExtensionPriorityAndActivation([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);

        /// <summary>
        /// The result is an enum value that crosses COM as its underlying integer;
        /// CompareEditSetVersion below returns the same type from three BSTR version strings.
        /// </summary>
        [DispId(1610809364)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        EditSetComparisonResult CompareAddonVersion([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon);
        
        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        EditSetComparisonResult CompareEditSetVersion([In, MarshalAs(UnmanagedType.BStr)] string EditSetVersion, [In, MarshalAs(UnmanagedType.BStr)] string EditSetMinVersion, [In, MarshalAs(UnmanagedType.BStr)] string EditSetMaxVersion);
        
        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        bool CheckVersionAddon([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon); 

        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        bool CheckFileAccess([In, MarshalAs(UnmanagedType.BStr)] string Filename);

        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        bool UpdateDisplayLanguage([In, MarshalAs(UnmanagedType.BStr)] string GUID);

        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        bool SynchronizeUserResources();

        [DispId(1610809370)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddonId GetAddonId([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element);

        [DispId(1610809371)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon GetAddonFromDB([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ID);

        /// <summary>
        /// Connection is Optional and passed by value here, so the caller's variable is never
        /// replaced, unlike in SynchronizeAddonChanges.
        /// </summary>
        [DispId(1610809372)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IBasicAddonInfos GetInstalledAddonsBasicInfo([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);  

        [DispId(1610809373)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        [return: MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddons GetInstalledAddons([In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

        /// <summary>
        /// Connection is required and passed by ref with In and Out, so the caller's connection
        /// variable may be replaced by the call.
        /// </summary>
        [DispId(1610809374)]
        [MethodImpl(MethodImplOptions.InternalCall)] 
        void SynchronizeAddonChanges([In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);

    }
}
