/*
 * Declares the COM dual interface through which managed code drives a type-library browsing
 * object. Every member is an extern call that the runtime forwards to the COM object, so none has
 * a managed body. LoadRegTypeLib takes a registered library's GUID, version and locale. Types are
 * read by number or by name, and filters are set with ResetSearchCriteria and SetMemberFilters.
 * Each search comes in two forms: one returns a SearchResults object, and a Direct form fills the
 * window given by hWnd and returns a short.
 */
namespace TLI;

using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

/// <summary>
/// The interface is ComImport and declares no InterfaceType, so interop treats it as dual. Calls
/// through it bind by declaration order to vtable slots after the IUnknown and IDispatch slots. The
/// Guid must match the native interface ID, and reordering, adding or removing any member shifts
/// every later slot and misroutes calls.
/// </summary>
[Guid("8B217745-717D-11CE-AB5B-D41203C10000")]
[ComImport]
[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
public interface _TypeLibInfo
{
    /// <summary>
    /// Hidden member that hands the object back typed as the TypeLibInfo coclass interface,
    /// marshaled as an interface pointer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743808)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden)]
    [return: MarshalAs(UnmanagedType.Interface)]
    TypeLibInfo Me();

    /// <summary>
    /// Restricted, hidden and parameterless, but it stays declared so that every member after it
    /// keeps its vtable position.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FHidden | TypeLibFuncFlags.FRestricted)]
    [DispId(1610743809)]
    void _placeholder_destructor();

    /// <summary>
    /// The GUID travels as a BSTR, the versions as 16-bit shorts and the locale as a 32-bit int, so
    /// a version number above 32767 cannot be passed as a positive value.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743812)]
    void LoadRegTypeLib([In][MarshalAs(UnmanagedType.BStr)] string TypeLibGuid, [In] short MajorVersion, [In] short MinorVersion, [In] int LCID);

    /// <summary>
    /// This and the other parameterless _Old members carry FRestricted, which keeps them from
    /// macro-language callers; like the placeholder above, each still holds a vtable slot that
    /// later members depend on.
    /// </summary>
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743814)]
    void _OldHelpString();

    [DispId(1610743819)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldSysKind();

    [DispId(1610743829)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldGetTypeKind();

    /// <summary>
    /// Accessor of an indexed property declared as a plain method, so C# calls get_GetTypeInfo
    /// directly. Index is passed by reference as a VARIANT (UnmanagedType.Struct), so it must be a
    /// value a VARIANT can hold.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [SpecialName]
    [DispId(1610743830)]
    [return: MarshalAs(UnmanagedType.Interface)]
    TypeInfo get_GetTypeInfo([In][MarshalAs(UnmanagedType.Struct)] ref object Index);

    /// <summary>
    /// Looks up a type by name and returns its number as a short; that short is the kind of value
    /// get_GetTypeKind takes as TypeInfoNumber and AddTypes accepts in its array.
    /// </summary>
    [SpecialName]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743831)]
    short get_GetTypeInfoNumber([In][MarshalAs(UnmanagedType.BStr)] string Name);

    /// <summary>
    /// With no MarshalAs on the return, COM interop carries the bool result as a VARIANT_BOOL.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743832)]
    bool IsSameLibrary([In][MarshalAs(UnmanagedType.Interface)] TypeLibInfo CheckLib);

    [DispId(1610743833)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void _OldResetSearchCriteria();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [DispId(1610743834)]
    void _OldGetTypesWithMember();

    [DispId(1610743835)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void _OldGetMembersWithSubString();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743836)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldGetTypesWithSubString();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743837)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldCaseTypeName();

    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743838)]
    void _OldCaseMemberName();

    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743839)]
    void _OldFillTypesList();

    [DispId(1610743840)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldFillTypesCombo();

    [DispId(1610743841)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    void _OldFillMemberList();

    [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743842)]
    void _OldAddClassTypeToList();

    [DispId(1610743848)]
    [SpecialName]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    TypeKinds get_GetTypeKind([In] short TypeInfoNumber);

    /// <summary>
    /// bstrName is marshaled in and out, so whatever string the COM side writes back replaces the
    /// caller's variable, and the TliSearchTypes result comes back alongside it; CaseMemberName
    /// below works the same way but returns a bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743852)]
    TliSearchTypes CaseTypeName([In][Out][MarshalAs(UnmanagedType.BStr)] ref string bstrName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

    [DispId(1610743853)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    bool CaseMemberName([In][Out][MarshalAs(UnmanagedType.BStr)] ref string bstrName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

    /// <summary>
    /// C# default values like these are compiled into each caller's call site, so a changed default
    /// reaches only callers that are recompiled; this holds for every default in the interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743854)]
    void ResetSearchCriteria([In] TypeFlags TypeFilter = TypeFlags.TYPEFLAG_DEFAULTFILTER, [In] bool IncludeEmptyTypes = false, [In] bool ShowUnderscore = false);

    /// <summary>
    /// C# allows no default value on a ref parameter, so StartResults is made optional with
    /// Optional and DefaultParameterValue(null). It is marshaled in both directions as an interface
    /// pointer, separately from the SearchResults the method returns.
    /// </summary>
    [DispId(1610743855)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetTypesWithMember([In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true, [In] bool ShowUnderscore = false);

    /// <summary>
    /// Each Direct variant takes the target window as a 32-bit hWnd plus a TliWindowTypes that
    /// defaults to tliWtListBox, and reports a short instead of returning a SearchResults object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743856)]
    short GetTypesWithMemberDirect([In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool ShowUnderscore = false);

    /// <summary>
    /// SearchType and SearchMiddle get their defaults through Optional and DefaultParameterValue
    /// rather than C# defaults. Helper is a second optional in/out ref, here a SearchHelper
    /// interface pointer. Positional callers must follow this exact parameter order.
    /// </summary>
    [DispId(1610743857)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetMembersWithSubString([In][MarshalAs(UnmanagedType.BStr)] string SubString, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In][Optional][DefaultParameterValue(TliSearchTypes.tliStDefault)] TliSearchTypes SearchType, [In][Optional][DefaultParameterValue(true)] bool SearchMiddle, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchHelper Helper, [In] bool Sort = true, [In] bool ShowUnderscore = false);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743858)]
    short GetMembersWithSubStringDirect([In][MarshalAs(UnmanagedType.BStr)] string SubString, [In] int hWnd, [In][Optional][DefaultParameterValue(TliWindowTypes.tliWtListBox)] TliWindowTypes WindowType, [In][Optional][DefaultParameterValue(TliSearchTypes.tliStDefault)] TliSearchTypes SearchType, [In][Optional][DefaultParameterValue(true)] bool SearchMiddle, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchHelper Helper, [In] bool ShowUnderscore = false);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743859)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetTypesWithSubString([In][MarshalAs(UnmanagedType.BStr)] string SubString, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true, [In] bool Sort = true);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743860)]
    short GetTypesWithSubStringDirect([In][MarshalAs(UnmanagedType.BStr)] string SubString, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743861)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetTypes([In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743862)]
    short GetTypesDirect([In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

    /// <summary>
    /// SearchData here is the same int type that MakeSearchData returns; ShowUnderscore defaults to
    /// false.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743863)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetMembers([In] int SearchData, [In] bool ShowUnderscore = false);

    /// <summary>
    /// Besides the shared window arguments, ItemDataType defaults to tliIdtMemberID.
    /// </summary>
    [DispId(1610743864)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    short GetMembersDirect([In] int SearchData, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliItemDataTypes ItemDataType = TliItemDataTypes.tliIdtMemberID, [In] bool ShowUnderscore = false);

    /// <summary>
    /// Both filter defaults come from the flag enums' DEFAULTFILTER members, so calling with no
    /// arguments applies those values.
    /// </summary>
    [DispId(1610743865)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    void SetMemberFilters([In] FuncFlags FuncFilter = FuncFlags.FUNCFLAG_DEFAULTFILTER, [In] VarFlags VarFilter = VarFlags.VARFLAG_DEFAULTFILTER);

    /// <summary>
    /// Turns a type name into the int that GetMembers, GetMembersDirect and GetMemberInfo take as
    /// SearchData, linking a type to the member queries.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743866)]
    int MakeSearchData([In][MarshalAs(UnmanagedType.BStr)] string TypeInfoName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

    /// <summary>
    /// MemberId defaults to -1 and InvokeKinds to INVOKE_UNKNOWN, and like every default here they
    /// are fixed in callers at compile time.
    /// </summary>
    [DispId(1610743871)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    MemberInfo GetMemberInfo([In] int SearchData, [In] InvokeKinds InvokeKinds = TLI.InvokeKinds.INVOKE_UNKNOWN, [In] int MemberId = -1, [In][MarshalAs(UnmanagedType.BStr)] string MemberName = "");

    /// <summary>
    /// TypeInfoNumbers travels as a SAFEARRAY of VT_I2, matching the short element type. For
    /// example, an array {0, 3} sends two 16-bit type numbers of the kind get_GetTypeInfoNumber
    /// returns.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743873)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults AddTypes([In][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I2)] ref short[] TypeInfoNumbers, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743874)]
    short AddTypesDirect([In][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I2)] ref short[] TypeInfoNumbers, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743875)]
    void FreeSearchCriteria();

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743876)]
    void Register([In][MarshalAs(UnmanagedType.BStr)] string HelpDir = "");

    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743877)]
    void UnRegister();

    /// <summary>
    /// LCID defaults to 0, and the returned BSTR is converted to a managed string and freed by the
    /// marshaler.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [SpecialName]
    [DispId(1610743878)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string get_HelpString([In] int LCID = 0);

    /// <summary>
    /// InvokeGroupings travels as a SAFEARRAY of VT_I4, so each InvokeKinds element crosses as a
    /// 32-bit integer. StartResults follows the same optional in/out pattern as the other search
    /// methods.
    /// </summary>
    [DispId(1610743881)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetMembersWithSubStringEx([In][MarshalAs(UnmanagedType.BStr)] string SubString, [In][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I4)] ref InvokeKinds[] InvokeGroupings, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true, [In] bool Sort = true, [In] bool ShowUnderscore = false);

    /// <summary>
    /// Same shape as GetTypesWithMember, with one extra InvokeKind argument before the optional
    /// StartResults.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [DispId(1610743882)]
    [return: MarshalAs(UnmanagedType.Interface)]
    SearchResults GetTypesWithMemberEx([In][MarshalAs(UnmanagedType.BStr)] string MemberName, [In] InvokeKinds InvokeKind, [In][Out][MarshalAs(UnmanagedType.Interface)][Optional][DefaultParameterValue(null)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true, [In] bool ShowUnderscore = false);

    [DispId(1610743885)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [SpecialName]
    [return: MarshalAs(UnmanagedType.BStr)]
    string get_HelpStringDll([In] int LCID = 0);

    /// <summary>
    /// The order of attributes on a member has no effect; only the order of members within the
    /// interface matters for binding.
    /// </summary>
    [DispId(1610743887)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.BStr)]
    [SpecialName]
    string get_BestEquivalentType([In][MarshalAs(UnmanagedType.BStr)] string TypeInfoName);
}
