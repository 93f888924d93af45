/*
 * Declares the COM interface through which managed code calls a localization component implemented
 * outside .NET. Its members look up translated texts by numeric ID and project name, and read or
 * write per-language values held in XML strings. Others convert between locale IDs, hex strings,
 * language IDs and culture objects, translate forms, control collections, HTML documents and plain
 * text, and register or remove ILanguageEvents handlers. The runtime supplies every body and
 * forwards each call to the COM object this interface is cast from, with strings marshalled as
 * BSTRs and objects as COM interfaces.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes the runtime match the interface to the COM interface with
    /// that IID when a COM object is cast to it, so the GUID must stay unchanged. Member
    /// declaration order fixes the vtable slot each call uses, so inserting, removing or reordering
    /// members would route calls to the wrong native method.
    /// </summary>
    [Guid("68B75E9C-9BFB-44BD-BC61-928B6C2EE34B"), ComImport, TypeLibType((short) 4304)]
    public interface _CLanguages
    {
        /// <summary>
        /// InternalCall with the Runtime code type means the method has no managed body and is
        /// forwarded to the COM object. DispId is the identifier used when the call goes through
        /// IDispatch instead of the vtable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)][return: MarshalAs(UnmanagedType.BStr)]
        string GetDLRContents([In, MarshalAs(UnmanagedType.BStr)] string Key);
        /// <summary>
        /// Both flags default to true, so passing only Key requests both. C# default values are
        /// compiled into each calling site, so changing them here affects callers only after they
        /// are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        void SetDisplayCulture([MarshalAs(UnmanagedType.BStr), In] string Key, [In] bool ReloadConfig = true, [In] bool ResetResourcesProperties = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        void RaiseResyncResourceManager();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        void SetXMLCulture([In, MarshalAs(UnmanagedType.BStr)] string CultureKey);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        void ResetResourcesProperties();
        /// <summary>
        /// The handler is marshalled as a COM interface pointer, so a managed ILanguageEvents
        /// implementation reaches the native side through a COM-callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        void AddEventsHandler([MarshalAs(UnmanagedType.Interface), In] ILanguageEvents Handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
        void RemoveEventsHandler([MarshalAs(UnmanagedType.Interface), In] ILanguageEvents Handler);
        /// <summary>
        /// Variables is a SAFEARRAY of VARIANTs passed by reference, In and Out. The native side
        /// receives the array's contents, and the array it leaves behind is marshalled back into
        /// the caller's variable. Optional lets callers omit the argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)][return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In] int ID, [MarshalAs(UnmanagedType.BStr), In] string ProjectName, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT), In, Out, Optional] ref object[] Variables);
        /// <summary>
        /// Unlike GetText, the caller supplies DataLocation and Culture explicitly here, and
        /// Variables is not marked Optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030013)][return: MarshalAs(UnmanagedType.BStr)]
        string GetTextCustom([In] int ID, [MarshalAs(UnmanagedType.BStr), In] string ProjectName, [In] DataLocationEnum DataLocation, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT), In, Out] ref object[] Variables);
        /// <summary>
        /// LangTagXML defaults to an empty string through DefaultParameterValue. Categories is
        /// optional, and IDispatchConstant marks its default as a dispatch-constant value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030014)][return: MarshalAs(UnmanagedType.BStr)]
        string DisplayLangTagEditor([MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string LangTagXML, [In, MarshalAs(UnmanagedType.Interface), Optional, IDispatchConstant] VBA.Collection Categories);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030015)][return: MarshalAs(UnmanagedType.Interface)]
        CXMLLanguageHelper XmlHelper();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030017)][return: MarshalAs(UnmanagedType.Interface)]
        LormeVio.IResources GetResources();
        /// <summary>
        /// Culture is optional here and in GetLangFromXMLEx. It is required in
        /// GetLangFromXMLOrParent, and GetLangFromXMLEx adds UseFallbackLanguages, which defaults
        /// to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030018)][return: MarshalAs(UnmanagedType.BStr)]
        string GetLangFromXML([MarshalAs(UnmanagedType.BStr), In] string Contents, [MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030019)][return: MarshalAs(UnmanagedType.BStr)]
        string GetLangFromXMLEx([MarshalAs(UnmanagedType.BStr), In] string Contents, [MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.ICulture Culture, [In] bool UseFallbackLanguages = true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001a)][return: MarshalAs(UnmanagedType.BStr)]
        string GetLangFromXMLOrParent([MarshalAs(UnmanagedType.BStr), In] string Contents, [MarshalAs(UnmanagedType.Interface), In] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003001c)][return: MarshalAs(UnmanagedType.BStr)]
        string GetLangFromLangs([MarshalAs(UnmanagedType.Interface), In] CLangs Langs, [MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.ICulture Culture);
        /// <summary>
        /// Contents is an input-only BSTR, so the caller receives the modified XML only through the
        /// return value, never in place. CultureKey defaults to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030022)][return: MarshalAs(UnmanagedType.BStr)]
        string SetLang2XML([MarshalAs(UnmanagedType.BStr), In] string Contents, [MarshalAs(UnmanagedType.BStr), In] string Value, [MarshalAs(UnmanagedType.BStr), In] string CultureKey = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030023)][return: MarshalAs(UnmanagedType.BStr)]
        string BuildLangsXML([In] int ID, [MarshalAs(UnmanagedType.BStr), In] string ProjectName, [In] DataLocationEnum DataLocation);
        /// <summary>
        /// Takes exactly two culture-specific strings, English and French, and returns the result
        /// as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030025)][return: MarshalAs(UnmanagedType.BStr)]
        string SetSystemLang2XML([MarshalAs(UnmanagedType.BStr), In] string English, [MarshalAs(UnmanagedType.BStr), In] string French);
        /// <summary>
        /// Form crosses as an IDispatch reference in both directions, so whatever object reference
        /// the native side leaves is written back into the caller's variable. TranslateControls
        /// passes Controls the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030026)]
        void TranslateForm([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Form, [MarshalAs(UnmanagedType.BStr), In] string ProjectName, [MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030027)]
        void TranslateControls([Out, In, MarshalAs(UnmanagedType.IDispatch)] ref object Controls, [In, MarshalAs(UnmanagedType.BStr)] string ProjectName);
        /// <summary>
        /// Document must be a COM object implementing mshtml.IHTMLDocument. Culture is optional and
        /// carries IDispatchConstant like Categories above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030028)]
        void TranslateHTMLDocument([MarshalAs(UnmanagedType.Interface), In] mshtml.IHTMLDocument Document, [In, IDispatchConstant, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030029)][return: MarshalAs(UnmanagedType.BStr)]
        string TranslateText([MarshalAs(UnmanagedType.BStr), In] string Text, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] LormeVio.ICulture Culture);
        /// <summary>
        /// CheckUserCultureLicence defaults to false when the caller omits it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002a)][return: MarshalAs(UnmanagedType.Interface)]
        CCultures GetInstalledLanguages([In] bool CheckUserCultureLicence = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002b)]
        int GetLanguageIDFromLCID([In] LocaleIdEnum LocaleID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002c)][return: MarshalAs(UnmanagedType.Interface)]
        LormeVio.ICulture GetCultureFromLocaleId([In] LocaleIdEnum LocaleID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002d)][return: MarshalAs(UnmanagedType.Interface)]
        LormeVio.ICulture GetCultureFromLanguageID([In] int LanguageID);
        /// <summary>
        /// Key is marshalled as UnmanagedType.Struct, that is a VARIANT, so any value convertible
        /// to a VARIANT, such as a string or an integer, can be passed. Which kinds are accepted is
        /// decided on the native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002e)][return: MarshalAs(UnmanagedType.Interface)]
        LormeVio.ICulture ConvertToCulture([In, MarshalAs(UnmanagedType.Struct)] object Key);
        /// <summary>
        /// CultureKey here and LCIDHex in LanguageID both default to an empty string.
        /// ReturnDefaultCulture defaults to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003002f)]
        int GetLanguageIDFromLCIDHex([In, MarshalAs(UnmanagedType.BStr)] string CultureKey = "");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030030)]
        int LanguageID([In, MarshalAs(UnmanagedType.BStr)] string LCIDHex = "", [In] bool ReturnDefaultCulture = true);
        /// <summary>
        /// LCIDToHex and LcidHexToLcid convert in opposite directions, int to BSTR and BSTR to int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030032)][return: MarshalAs(UnmanagedType.BStr)]
        string LCIDToHex([In] int Lcid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030033)]
        int LcidHexToLcid([In, MarshalAs(UnmanagedType.BStr)] string Lcid);
        /// <summary>
        /// ForceRefresh and Silent both default to false, so a bare call asks for neither.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030037)]
        void RefreshDisplayedUI([In] bool ForceRefresh = false, [In] bool Silent = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030038)]
        void RefreshDisplayLanguage();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030039)][return: MarshalAs(UnmanagedType.BStr)]
        string RetrieveSystemLanguage([In] bool NeedFullCultureId = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003003a)]
        bool ChangeDisplayLanguage([MarshalAs(UnmanagedType.BStr), In] string Key);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003003d)][return: MarshalAs(UnmanagedType.BStr)]
        string GetDisplayLanguageIdent([In] bool NeedFullCultureId = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003003e)]
        void ResetResources();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003003f)]
        int GetLangIDFromXML([In, MarshalAs(UnmanagedType.BStr)] string Contents, [MarshalAs(UnmanagedType.Interface), In, Optional] LormeVio.ICulture Culture);
        /// <summary>
        /// This member and those after it declare no DispId or MethodImpl. As members of a
        /// ComImport interface they still take vtable slots in declaration order, following the
        /// methods above. Each property declares only a getter, so it is read-only through this
        /// interface.
        /// </summary>
        string LanguagePath { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetUserResourcesPath();
        /// <summary>
        /// These three culture properties return ICulture COM interfaces. SetDisplayCulture and
        /// SetXMLCulture are the members here that take keys for the display and XML cultures.
        /// </summary>
        LormeVio.ICulture DisplayCulture { [return: MarshalAs(UnmanagedType.Interface)] get; }
        LormeVio.ICulture DefaultCulture { [return: MarshalAs(UnmanagedType.Interface)] get; }
        LormeVio.ICulture XMLCulture { [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Cultures returns the same CCultures collection type as GetInstalledLanguages, and
        /// ResourcesHelper returns a CResourcesHelper interface.
        /// </summary>
        CCultures Cultures { [return: MarshalAs(UnmanagedType.Interface)] get; }
        CResourcesHelper ResourcesHelper { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
