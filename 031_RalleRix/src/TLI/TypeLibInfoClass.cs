/*
 * Declares a COM-imported class whose members are all extern InternalCall stubs with no managed
 * body. The runtime creates the underlying COM object from the class Guid and routes each call to
 * it, marshalling strings as BSTRs, arrays as SAFEARRAYs and objects as interface pointers. Six
 * search operations come in pairs: one form returns a SearchResults interface, and a Direct form
 * takes a window handle and returns a short. Data passes between calls only through values the
 * caller keeps: short type-info numbers, the int from MakeSearchData, and SearchResults or
 * SearchHelper objects passed back by ref.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
	/// <summary>
	/// ComImport with this Guid makes a plain `new TypeLibInfoClass()` create the COM object rather
	/// than a managed one. ClassInterfaceType.None generates no class interface, so callers reach
	/// these members through the two implemented interfaces.
	/// </summary>
	[Guid("8B217746-717D-11CE-AB5B-D41203C10000")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class TypeLibInfoClass : _TypeLibInfo, TypeLibInfo
	{
		/// <summary>
		/// Returns the object as a TypeLibInfo interface pointer; the hidden flag keeps it out of
		/// browsing tools.
		/// </summary>
		[DispId(1610743808)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public extern virtual TypeLibInfo Me();

		/// <summary>
		/// Both restricted and hidden, with no arguments or result.
		/// </summary>
		[DispId(1610743809)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		public extern virtual void _placeholder_destructor();

		/// <summary>
		/// The GUID travels as a BSTR string rather than a Guid struct, the two version parts as
		/// 16-bit shorts, and the locale ID as a 32-bit int.
		/// </summary>
		[DispId(1610743812)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void LoadRegTypeLib([In] [MarshalAs(UnmanagedType.BStr)] string TypeLibGuid, [In] short MajorVersion, [In] short MinorVersion, [In] int LCID);

		/// <summary>
		/// Each of the thirteen _Old members in this class is flagged restricted only, takes no
		/// arguments and returns nothing, yet keeps its own DispId.
		/// </summary>
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743814)]
		public extern virtual void _OldHelpString();

		[DispId(1610743819)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public extern virtual void _OldSysKind();

		[DispId(1610743829)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public extern virtual void _OldGetTypeKind();

		/// <summary>
		/// SpecialName plus the get_ prefix marks a parameterized property getter, which C# can
		/// only call as a method. Index is passed by reference as a VARIANT, so any
		/// VARIANT-compatible value can be given.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743830)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[SpecialName]
		public extern virtual TypeInfo get_GetTypeInfo([In] [MarshalAs(UnmanagedType.Struct)] ref object Index);

		/// <summary>
		/// Returns a 16-bit number of the same type that get_GetTypeKind and the AddTypes arrays
		/// take.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1610743831)]
		public extern virtual short get_GetTypeInfoNumber([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// The other library is passed as a COM interface pointer, not compared as a managed
		/// reference.
		/// </summary>
		[DispId(1610743832)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsSameLibrary([In] [MarshalAs(UnmanagedType.Interface)] TypeLibInfo CheckLib);

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(1610743833)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldResetSearchCriteria();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743834)]
		public extern virtual void _OldGetTypesWithMember();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(1610743835)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldGetMembersWithSubString();

		[DispId(1610743836)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		public extern virtual void _OldGetTypesWithSubString();

		[DispId(1610743837)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldCaseTypeName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(1610743838)]
		public extern virtual void _OldCaseMemberName();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(1610743839)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldFillTypesList();

		[DispId(1610743840)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldFillTypesCombo();

		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[DispId(1610743841)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldFillMemberList();

		[DispId(1610743842)]
		[TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void _OldAddClassTypeToList();

		/// <summary>
		/// Maps a 16-bit type-info number to a TypeKinds value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1610743848)]
		public extern virtual TypeKinds get_GetTypeKind([In] short TypeInfoNumber);

		/// <summary>
		/// The name is an in/out BSTR, so the callee may replace the caller's string in place. The
		/// TliSearchTypes default is bound at the call site.
		/// </summary>
		[DispId(1610743852)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual TliSearchTypes CaseTypeName([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string bstrName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

		/// <summary>
		/// Takes the same in/out name as CaseTypeName but reports a bool instead of a search type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743853)]
		public extern virtual bool CaseMemberName([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string bstrName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

		/// <summary>
		/// All three arguments have defaults, so a bare call applies TYPEFLAG_DEFAULTFILTER and
		/// turns both switches off.
		/// </summary>
		[DispId(1610743854)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ResetSearchCriteria([In] TypeFlags TypeFilter = TypeFlags.TYPEFLAG_DEFAULTFILTER, [In] bool IncludeEmptyTypes = false, [In] bool ShowUnderscore = false);

		/// <summary>
		/// StartResults is an optional in/out interface that defaults to null. For this COM import
		/// the compiler lets callers omit the ref argument, and it can receive a results object
		/// back.
		/// </summary>
		[DispId(1610743855)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetTypesWithMember([In] [MarshalAs(UnmanagedType.BStr)] string MemberName, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Takes the window handle as a 32-bit int and a TliWindowTypes value that defaults to list
		/// box, and returns a short rather than a results object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743856)]
		public extern virtual short GetTypesWithMemberDirect([In] [MarshalAs(UnmanagedType.BStr)] string MemberName, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool ShowUnderscore = false);

		/// <summary>
		/// SearchType and SearchMiddle get their defaults through Optional and
		/// DefaultParameterValue attributes. Helper is a second optional in/out interface, so both
		/// StartResults and Helper can be passed back on a later call.
		/// </summary>
		[DispId(1610743857)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetMembersWithSubString([In] [MarshalAs(UnmanagedType.BStr)] string SubString, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] [Optional] [DefaultParameterValue(TliSearchTypes.tliStDefault)] TliSearchTypes SearchType, [In] [Optional] [DefaultParameterValue(true)] bool SearchMiddle, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchHelper Helper, [In] bool Sort = true, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Direct form of the substring member search, taking the same optional in/out Helper.
		/// </summary>
		[DispId(1610743858)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual short GetMembersWithSubStringDirect([In] [MarshalAs(UnmanagedType.BStr)] string SubString, [In] int hWnd, [In] [Optional] [DefaultParameterValue(TliWindowTypes.tliWtListBox)] TliWindowTypes WindowType, [In] [Optional] [DefaultParameterValue(TliSearchTypes.tliStDefault)] TliSearchTypes SearchType, [In] [Optional] [DefaultParameterValue(true)] bool SearchMiddle, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchHelper Helper, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Unlike the member search, this one has no Helper or ShowUnderscore argument.
		/// </summary>
		[DispId(1610743859)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetTypesWithSubString([In] [MarshalAs(UnmanagedType.BStr)] string SubString, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true, [In] bool Sort = true);

		/// <summary>
		/// Direct form of the type substring search; SearchMiddle defaults to true here as well.
		/// </summary>
		[DispId(1610743860)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual short GetTypesWithSubStringDirect([In] [MarshalAs(UnmanagedType.BStr)] string SubString, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true);

		/// <summary>
		/// Takes no search text; only the optional StartResults, search type and sort flag.
		/// </summary>
		[DispId(1610743861)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetTypes([In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true);

		/// <summary>
		/// Direct form of GetTypes with only window and search-type options.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743862)]
		public extern virtual short GetTypesDirect([In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

		/// <summary>
		/// SearchData is an int of the same type MakeSearchData returns.
		/// </summary>
		[DispId(1610743863)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetMembers([In] int SearchData, [In] bool ShowUnderscore = false);

		/// <summary>
		/// ItemDataType defaults to tliIdtMemberID.
		/// </summary>
		[DispId(1610743864)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual short GetMembersDirect([In] int SearchData, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliItemDataTypes ItemDataType = TliItemDataTypes.tliIdtMemberID, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Both filters default to their DEFAULTFILTER members when omitted.
		/// </summary>
		[DispId(1610743865)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMemberFilters([In] FuncFlags FuncFilter = FuncFlags.FUNCFLAG_DEFAULTFILTER, [In] VarFlags VarFilter = VarFlags.VARFLAG_DEFAULTFILTER);

		/// <summary>
		/// Builds the int that GetMembers, GetMembersDirect and GetMemberInfo take as SearchData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743866)]
		public extern virtual int MakeSearchData([In] [MarshalAs(UnmanagedType.BStr)] string TypeInfoName, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

		/// <summary>
		/// InvokeKinds is fully qualified in the default value because the parameter shares its
		/// name with the enum type. MemberId defaults to -1.
		/// </summary>
		[DispId(1610743871)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual MemberInfo GetMemberInfo([In] int SearchData, [In] InvokeKinds InvokeKinds = TLI.InvokeKinds.INVOKE_UNKNOWN, [In] int MemberId = -1, [In] [MarshalAs(UnmanagedType.BStr)] string MemberName = "");

		/// <summary>
		/// The type numbers go as a by-ref SAFEARRAY of VT_I2, matching the 16-bit numbers from
		/// get_GetTypeInfoNumber.
		/// </summary>
		[DispId(1610743873)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults AddTypes([In] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I2)] ref short[] TypeInfoNumbers, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true);

		/// <summary>
		/// Direct form of AddTypes, sending the same VT_I2 SAFEARRAY.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743874)]
		public extern virtual short AddTypesDirect([In] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I2)] ref short[] TypeInfoNumbers, [In] int hWnd, [In] TliWindowTypes WindowType = TliWindowTypes.tliWtListBox, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault);

		/// <summary>
		/// Takes no arguments and returns nothing.
		/// </summary>
		[DispId(1610743875)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void FreeSearchCriteria();

		/// <summary>
		/// HelpDir is sent as a BSTR with a compile-time default.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743876)]
		public extern virtual void Register([In] [MarshalAs(UnmanagedType.BStr)] string HelpDir = "");

		/// <summary>
		/// Takes no arguments and returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743877)]
		public extern virtual void UnRegister();

		/// <summary>
		/// Parameterized getter whose LCID defaults to 0 and whose result comes back as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743878)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[SpecialName]
		public extern virtual string get_HelpString([In] int LCID = 0);

		/// <summary>
		/// The invoke groupings are marshalled as a by-ref SAFEARRAY of VT_I4, so each InvokeKinds
		/// value crosses as a 32-bit integer.
		/// </summary>
		[DispId(1610743881)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetMembersWithSubStringEx([In] [MarshalAs(UnmanagedType.BStr)] string SubString, [In] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I4)] ref InvokeKinds[] InvokeGroupings, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool SearchMiddle = true, [In] bool Sort = true, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Takes a single InvokeKinds value instead of an array.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(1610743882)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SearchResults GetTypesWithMemberEx([In] [MarshalAs(UnmanagedType.BStr)] string MemberName, [In] InvokeKinds InvokeKind, [In] [Out] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] ref SearchResults StartResults, [In] TliSearchTypes SearchType = TliSearchTypes.tliStDefault, [In] bool Sort = true, [In] bool ShowUnderscore = false);

		/// <summary>
		/// Same shape as get_HelpString: an optional LCID in, a BSTR out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(1610743885)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_HelpStringDll([In] int LCID = 0);

		/// <summary>
		/// Parameterized getter taking a type-info name and returning a name, both as BSTRs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610743887)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_BestEquivalentType([In] [MarshalAs(UnmanagedType.BStr)] string TypeInfoName);
	}
}
