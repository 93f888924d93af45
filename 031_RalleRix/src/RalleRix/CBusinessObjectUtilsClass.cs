/*
 * Declares a runtime-callable wrapper over a COM coclass. Each member is an extern marked
 * InternalCall with no managed body, so the CLR routes every call to the COM object created with
 * this class. MarshalAs attributes convert arguments in both directions: strings travel as BSTRs,
 * object as VARIANT, interface types as COM interface pointers, and [In, Out] ref parameters are
 * copied back into the caller's variables after the call. The class holds no managed state of its
 * own, and C# resolves optional and default values at the call site before anything reaches COM.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    /// <summary>
    /// ComImport with a Guid makes `new CBusinessObjectUtilsClass()` create the COM object
    /// registered under that CLSID instead of a managed instance, and FCanCreate marks the coclass
    /// as creatable. ClassInterfaceType.None means no class interface is generated, so the members
    /// are reached through the two interfaces listed. The COM server must be registered at run
    /// time; if it is not, construction throws a COMException.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("E570AC4C-9287-4601-8460-EC7564768A7B"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CBusinessObjectUtilsClass : _CBusinessObjectUtils, CBusinessObjectUtils
    {
        /// <summary>
        /// Read-only: only a getter is declared. Like the methods, it has no managed body, so every
        /// read calls into the COM object. Unlike the methods below, it carries no DispId or
        /// MarshalAs attribute.
        /// </summary>
        public virtual extern string CustomPrefix { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// DispId fixes the dispatch identifier that late-bound callers use for this member, so
        /// changing it breaks callers that bind by that id. Both the argument and the result are
        /// marshaled as BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MakeCustomPrefix([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The bool result comes back through COM interop's default bool marshaling for interface
        /// methods (VARIANT_BOOL).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809349)]
        public virtual extern bool HasCustomPrefix([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// The result is a COM interface pointer wrapped as CDataObject. A null pointer arrives as
        /// null, so callers check before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObject GetDataObject([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey);
        /// <summary>
        /// Same shape as GetDataObject, a BSTR key in and a CDataObject out, but a separate
        /// dispatch entry with its own DispId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObject GetSystemDataObject([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey);
        /// <summary>
        /// DataObjectId is an [In, Out] ref BSTR that defaults to an empty string. The caller's
        /// value goes to COM, and whatever COM writes back replaces it, so callers pass a variable
        /// they can read afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.ISection GetSectionFromDataSource(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string DataObjectId);
        /// <summary>
        /// Takes interfaces from two type libraries, an MSXML2 DOM element and an EvmeVio member.
        /// Both pass as interface pointers, and the int result returns as a 32-bit value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809355)]
        public virtual extern int GetRelationIDFromElement(
            [In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809357)]
        public virtual extern bool IsTableWithSafeID([In, MarshalAs(UnmanagedType.BStr)] string SourceTable);
        /// <summary>
        /// Section passes as an interface pointer, and the answer is a plain bool with no ref
        /// outputs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809360)]
        public virtual extern bool IsSectionReadOnly([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809361)]
        public virtual extern bool IsViewSection([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatMemberName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809367)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatSectionName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// DataTypeEnum is passed by value as its underlying integer. Any integer cast to the enum
        /// still marshals, and COM receives it as is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809368)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDataTypeDesc([In] EvmeVio.DataTypeEnum DataType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDataTypeSQL([In] EvmeVio.DataTypeEnum DataType);
        /// <summary>
        /// Returns a VARIANT (UnmanagedType.Struct) as object, so callers cast the result. Omitted
        /// optional strings that have no default arrive as null, which reaches COM as a null BSTR,
        /// and an omitted CascadeDelete is false. Both separators default to " - ": one through
        /// DefaultParameterValue and one as a C# default value, and both compile to the same
        /// parameter default. Arguments after an omitted one can be given by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object BuildDataSourceString(
            [In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey,
            [In, MarshalAs(UnmanagedType.BStr)] string Section,
            [In, MarshalAs(UnmanagedType.BStr)] string Member,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string ParentMember,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias,
            [In, Optional] bool CascadeDelete,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string SecondDisplayMember,
            [In, Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue(" - ")] string SecondDisplayMemberSeparator,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string FormID,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string ThirdDisplayMember,
            [In, MarshalAs(UnmanagedType.BStr)] string ThirdDisplayMemberSeparator = " - ");
        /// <summary>
        /// Takes one DataSource string and returns its parts through [In, Out] ref parameters, each
        /// copied back into the caller's variable. ParseDataSource is the only other in-only
        /// parameter and defaults to true. The parameter order differs from BuildDataSourceString:
        /// CascadeDelete comes before Criterias here, and the secondary member pair comes before
        /// both. Code that pairs the two calls should therefore name its arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809371)]
        public virtual extern void RetrieveDataSourceSetting(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string DataObjectKey,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Section,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Member,
            [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string ParentMember,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string SecondaryMember,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string SecondaryMemberSeparator,
            [In, Out, Optional] ref bool CascadeDelete,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string Criterias,
            [In, Out, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] ref string FormID,
            [In, Optional, DefaultParameterValue(true)] bool ParseDataSource,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string ThirdMember,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string ThirdMemberSeparator);
        /// <summary>
        /// Neither input is a ref, so the caller's strings are unchanged, and the merged text comes
        /// back only as the BSTR result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MergeDataSourceString(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSourcePrimary,
            [In, MarshalAs(UnmanagedType.BStr)] string DataSourceToMerge);
        /// <summary>
        /// ParseSection carries IDispatchConstant. When it is omitted, C# passes a DispatchWrapper
        /// around null, so COM receives a null IDispatch rather than a missing argument.
        /// DisplayText is a ref whose caller value can be overwritten.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809373)]
        public virtual extern int GetDataSourceIDFromText(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, MarshalAs(UnmanagedType.BStr)] string Text,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string DisplayText,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.ISection ParseSection);
        /// <summary>
        /// ID defaults to 0 and CustomDataSource to an empty string. SourceSection and IsValid are
        /// refs, so the section and the validity flag come back through the caller's variables
        /// alongside the VARIANT result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetDataSourceValue(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, Optional, DefaultParameterValue(0)] int ID,
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomDataSource,
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection SourceSection,
            [In, Out, Optional] ref bool IsValid);
        /// <summary>
        /// Unlike GetDataSourceValue, every parameter here is required. The two VBA.Collection
        /// arguments are [In, Out] refs, and the callee can replace either reference. Callers
        /// reusing them across calls should keep passing the variables they got back, not copies
        /// taken before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDataSourceValueEx(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In] int ID,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section,
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection CachedSectionsValues,
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref VBA.Collection CachedSections);
        /// <summary>
        /// ID is an optional VARIANT. When it is omitted, C# passes Type.Missing, which reaches COM
        /// as a missing argument rather than an empty value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809376)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExternalIDDisplayValue(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object ID);
        /// <summary>
        /// Returns the Scripting Runtime Dictionary interface, whose keys and items come back as
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary GetExternalMemberDisplayValues([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        /// <summary>
        /// MemberList is an optional ref VARIANT, so whatever COM writes into it replaces the
        /// caller's value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809379)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.ISection GetCustomSection(
            [In, MarshalAs(UnmanagedType.BStr)] string SQLQuery,
            [In, Out, Optional, MarshalAs(UnmanagedType.Struct)] ref object MemberList);
        /// <summary>
        /// MemberList is a required ref VARIANT here, and ValueIfNothing defaults to true when
        /// omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809380)]
        public virtual extern bool CheckMembersExistsInDatabase(
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object MemberList,
            [In] bool ValueIfNothing = true);
        /// <summary>
        /// Only DataSource is required. TargetMember uses IDispatchConstant, so omitting it sends a
        /// null IDispatch. UseID defaults to true and ID to 0, and the three object parameters
        /// receive Type.Missing when omitted. DataSourceSection is the only ref, so callers that
        /// need that section back pass a variable for it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IDataSource GetDataSource(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.IMember TargetMember,
            [In, Optional, DefaultParameterValue(true)] bool UseID,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias,
            [In, Optional, DefaultParameterValue(0)] int ID,
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection DataSourceSection,
            [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object PreviousCriterias,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object PreviousParameters,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember GetExternalIDDisplayMember([In, MarshalAs(UnmanagedType.BStr)] string DataSource);
        /// <summary>
        /// The result is a VARIANT returned as object, and its runtime type follows what COM stores
        /// in it. VT_NULL arrives as DBNull.Value and VT_EMPTY as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809385)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetDefaultValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.ISections GetSections([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// ExternalConnectionString is optional and is passed as a null BSTR when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDataObjectIDFromSectionName(
            [In, MarshalAs(UnmanagedType.BStr)] string SectionName,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string ExternalConnectionString);
        /// <summary>
        /// Same parameter shape as GetDataObjectIDFromSectionName: a required section name and an
        /// optional connection string that is null when left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809388)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSectionDescription(
            [In, MarshalAs(UnmanagedType.BStr)] string SectionName,
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string ExternalConnectionString);
        /// <summary>
        /// The SAFEARRAY of BSTR is converted to a managed string[] on return, so the array can be
        /// indexed directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809389)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
        public virtual extern string[] GetGlobalEventActionsList();
        /// <summary>
        /// Parameters uses IDispatchConstant, so omitting it sends a null IDispatch. Nothing is
        /// returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809390)]
        public virtual extern void ExecuteGlobalEventActions(
            [In, MarshalAs(UnmanagedType.BStr)] string GlobalEvent,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CParameters Parameters);
        /// <summary>
        /// Connection is optional but comes first, so callers that want only ExtensionModuleID
        /// (default empty string) or GetAllUnique (default false) pass those by name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809391)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CActions GetGlobalActionsFromDB(
            [In, Optional, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection,
            [In, MarshalAs(UnmanagedType.BStr)] string ExtensionModuleID = "",
            [In] bool GetAllUnique = false);
        /// <summary>
        /// Progress has no IDispatchConstant while Connection does. When omitted, Progress goes as
        /// a null interface pointer and Connection as a null IDispatch wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809392)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObjects GetDataObjects(
            [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] SysaFen.CConnection Connection);
        /// <summary>
        /// Takes no arguments, and the VBA.Collection it returns is a COM object whose items come
        /// back as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809393)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetDataObjectsInfo();
        /// <summary>
        /// Header and Criteria are required, and DefaultOrderBy defaults to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetHeaderCriteria(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Header,
            [In, MarshalAs(UnmanagedType.BStr)] string Criteria,
            [In, MarshalAs(UnmanagedType.BStr)] string DefaultOrderBy = "");
        /// <summary>
        /// Takes no arguments, so its result depends only on state inside the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809396)]
        public virtual extern bool ShowMemberDescription();
        /// <summary>
        /// All three parameters are required, and ReadOnly is a plain bool passed by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809397)]
        public virtual extern void SetSectionsSecurity(
            [In, MarshalAs(UnmanagedType.BStr)] string DataObjectId,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections,
            [In] bool ReadOnly);
        /// <summary>
        /// Returns nothing; both arguments pass as interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809398)]
        public virtual extern void HandleOptimisticUpdateConflicts(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.CConflicts Conflicts,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809399)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDetailRelationFieldName([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809400)]
        public virtual extern int GetSectionIDValue([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809401)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDataObjectHeaderNameByID(
            [In, MarshalAs(UnmanagedType.BStr)] string DataObjectId,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CDataObjects DataObjects);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809402)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSectionIDName([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// SupportExternalID defaults to true when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809403)]
        public virtual extern bool IsSearchSupportedDataType(
            [In] EvmeVio.DataTypeEnum Value,
            [In] bool SupportExternalID = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809404)]
        public virtual extern bool IsNumericDataType([In] EvmeVio.DataTypeEnum Value);
        /// <summary>
        /// Both the value and the result are VARIANTs. A DBNull.Value argument reaches COM as
        /// VT_NULL and a null reference as VT_EMPTY, so the two are distinct inputs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809405)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ReplaceNull(
            [In, MarshalAs(UnmanagedType.Struct)] object Value,
            [In] EvmeVio.DataTypeEnum DataType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809406)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember GetMember(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section,
            [In, MarshalAs(UnmanagedType.BStr)] string MemberName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809407)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.ISection GetHeaderSection([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// ClearSource and Clone both default to true, so a call with only the two member
        /// collections passes true for both. Pass false by name to change either.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809408)]
        public virtual extern void CopyMembers(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMembers TargetMembers,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMembers SourceMembers,
            [In] bool ClearSource = true,
            [In] bool Clone = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809409)]
        public virtual extern bool IsSubSectionMember(
            [In, MarshalAs(UnmanagedType.BStr)] string MemberName,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809410)]
        public virtual extern bool CanReadDataSourceDisplayField([In, MarshalAs(UnmanagedType.BStr)] string DataSource);
        /// <summary>
        /// OpenDataset defaults to true and CustomSelect to an empty string. An omitted
        /// ParseSection sends a null IDispatch, and an omitted Parameters sends Type.Missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IDataSet GetDataSetFromDataSource(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, MarshalAs(UnmanagedType.BStr)] string Criterias,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters,
            [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomSelect,
            [In, Optional, DefaultParameterValue(true)] bool OpenDataset,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.ISection ParseSection);
        /// <summary>
        /// Unlike GetDataSetFromDataSource, Section, CustomSelect and OpenDataset are refs here, so
        /// COM can hand back a changed section, select text or open flag through the caller's
        /// variables. CastToVarchar is in-only and defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809412)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IDataSet GetAutoCompleteDataSet(
            [In, MarshalAs(UnmanagedType.BStr)] string DataSource,
            [In, MarshalAs(UnmanagedType.BStr)] string Criterias,
            [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters,
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.ISection Section,
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string CustomSelect,
            [In, Out, Optional, DefaultParameterValue(true)] ref bool OpenDataset,
            [In, Optional, DefaultParameterValue(false)] bool CastToVarchar,
            [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.ISection ParseSection);
        /// <summary>
        /// AppendAlias defaults to true when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809414)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetMemberSourceFieldSafeCast(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member,
            [In] bool AppendAlias = true);
        /// <summary>
        /// WhereClause and OrderByClause are required ref BSTRs. The caller's values go in and are
        /// then replaced by what COM writes back, so both variables must exist before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809415)]
        public virtual extern void SplitCriteria(
            [In, MarshalAs(UnmanagedType.BStr)] string Criteria,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string WhereClause,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string OrderByClause);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809416)]
        public virtual extern void RemoveRefreshMembers([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809417)]
        public virtual extern void ClearDataSet([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CQueries MergeSystemQueries(
            [In, MarshalAs(UnmanagedType.Interface)] CQueries SystemQueries,
            [In, MarshalAs(UnmanagedType.Interface)] CQueries UserQueries);
        /// <summary>
        /// MergeIndexes defaults to false, as in the single-object MergeSystemDataObject.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObjects MergeSystemDataObjects(
            [In, MarshalAs(UnmanagedType.Interface)] CDataObjects SystemDataObjects,
            [In, MarshalAs(UnmanagedType.Interface)] CDataObjects UserDataObjects,
            [In] bool MergeIndexes = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809420)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObject MergeSystemDataObject(
            [In, MarshalAs(UnmanagedType.Interface)] CDataObject SystemDataObject,
            [In, MarshalAs(UnmanagedType.Interface)] CDataObject UserDataObject,
            [In] bool MergeIndexes = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809421)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CQueries GetQueriesFromSystemDBXML([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.IProgress Progress);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809422)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObjects GetDataObjectsFromSystemDBXML([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.IProgress Progress);
        /// <summary>
        /// The VARIANT returned here has the type that RestoreBookmark takes, and managed code has
        /// no view into its contents.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object SaveBookmark([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809424)]
        public virtual extern void RestoreBookmark(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet,
            [In, MarshalAs(UnmanagedType.Struct)] object Bookmark);
        /// <summary>
        /// Filter and Bookmark are refs filled by the call, and their types match the in-only
        /// parameters of RestoreFilter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809425)]
        public virtual extern void SaveFilter(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Filter,
            [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Bookmark);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809426)]
        public virtual extern void RestoreFilter(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IDataSet DataSet,
            [In, MarshalAs(UnmanagedType.BStr)] string Filter,
            [In, MarshalAs(UnmanagedType.Struct)] object Bookmark);
        /// <summary>
        /// Both parameters are VARIANTs, so values of any marshalable type can be passed, and the
        /// comparison happens inside COM.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809427)]
        public virtual extern bool CompareParameters(
            [In, MarshalAs(UnmanagedType.Struct)] object Param1,
            [In, MarshalAs(UnmanagedType.Struct)] object Param2);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809432)]
        public virtual extern void ClearSectionCache([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// RequestVirtualValueOnDemand defaults to true when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809433)]
        public virtual extern void ClearMemberVirtualValue(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member,
            [In] bool RequestVirtualValueOnDemand = true);
        /// <summary>
        /// CustomSelect is a ref: the caller's string goes in and the returned one replaces it,
        /// while the bool result comes back separately. DirectAppend and CastToVarchar default to
        /// false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809446)]
        public virtual extern bool AppendMemberToCustomSelect(
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string CustomSelect,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member,
            [In] bool DirectAppend = false,
            [In] bool CastToVarchar = false);
        /// <summary>
        /// TargetSection is optional and null when omitted, and CopyPermissions defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809449)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember AddVirtualMemberFromMember(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member,
            [In, MarshalAs(UnmanagedType.BStr)] string NewName,
            [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection TargetSection,
            [In] bool CopyPermissions = false);
        /// <summary>
        /// Criterias is a ref SAFEARRAY of VARIANT marshaled as object[], so after the call the
        /// caller's variable can refer to a different array. Result is a ref BSTR that the call can
        /// overwrite.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809450)]
        public virtual extern bool MergeCriterias(
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Result,
            [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Criterias);
        /// <summary>
        /// HasNotes and HasAttachments are optional ref bools returned beside the bool result.
        /// Callers read them only if they pass variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809451)]
        public virtual extern bool SectionHasNotesOrAttachments(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section,
            [In, Out, Optional] ref bool HasNotes,
            [In, Out, Optional] ref bool HasAttachments);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809456)]
        public virtual extern bool RecordHasAttachments([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809457)]
        public virtual extern bool MemberHasAttachments([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809458)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.ISection GetSectionByName(
            [In, MarshalAs(UnmanagedType.BStr)] string Name,
            [In, MarshalAs(UnmanagedType.Interface)] CDataObjects DataObjects);
        /// <summary>
        /// Every parameter is required, and the event kind goes as the integer value of the enum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809459)]
        public virtual extern void RaiseApplicationEvent(
            [In] EvmeVio.ApplicationEventsEnum ApplicationEvent,
            [In, MarshalAs(UnmanagedType.Interface)] CEvents Events,
            [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties,
            [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CParameters CustomParameters);
        /// <summary>
        /// Cancel, DataValidationError, Member and CurrentRecordOnly are refs that the callee can
        /// set, and the caller reads them after the call. IsNewRecord and Final are in-only and
        /// false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809460)]
        public virtual extern void RaiseDataSetEvent(
            [In] EvmeVio.DataSetEvents DataSetEvent,
            [In, MarshalAs(UnmanagedType.Interface)] CEvents Events,
            [In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties,
            [In, Optional] bool IsNewRecord,
            [In, Optional] bool Final,
            [In, Out, Optional] ref bool Cancel,
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError,
            [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IMember Member,
            [In, Out, Optional] ref bool CurrentRecordOnly);
        /// <summary>
        /// Takes only an int EventID, the same shape as GetDataSetEventsCustomParameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809461)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CParameters GetApplicationEventsCustomParameters([In] int EventID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809462)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CParameters GetDataSetEventsCustomParameters([In] int EventID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809463)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMember GetFirstUniqueField([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809464)]
        public virtual extern bool IsUniqueMember([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);
        /// <summary>
        /// All three arguments are required, and RecordId goes as a 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809465)]
        public virtual extern bool IsRecordUsedInRelation(
            [In] int RecordId,
            [In, MarshalAs(UnmanagedType.BStr)] string RelationTable,
            [In, MarshalAs(UnmanagedType.BStr)] string RelationFieldName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809467)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMembers GetSectionDescriptionMembers([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// Both arguments are required BSTRs, and the result is a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809469)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFieldValueFromDataObjects(
            [In, MarshalAs(UnmanagedType.BStr)] string FieldName,
            [In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
    }
}
