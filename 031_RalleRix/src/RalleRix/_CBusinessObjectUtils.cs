/*
 * Declares a COM-imported interface that lets managed code call into an external COM object. No
 * member has a managed body: the runtime forwards each call to the COM object. The Guid selects
 * the interface when an object is cast to it. Each DispId fixes the member id for late-bound
 * IDispatch calls. With no InterfaceType attribute the interface is treated as dual, so
 * declaration order also fixes each member's vtable slot for early-bound calls. Strings cross as
 * BSTRs, Struct-marshaled values as VARIANTs, and interface arguments as COM interface pointers.
 * Ref parameters marked In and Out send the caller's value and can come back rewritten.
 */
using EvmeVio;
using MSXML2;
using Scripting;
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.Versioning;
using System.Security.Permissions;


namespace RalleRix
{
	/// <summary>
	/// The Guid is the interface id requested when a COM object is cast to this type; if it differs
	/// from the id the object implements, the cast throws InvalidCastException. ComImport marks the
	/// type as defined by COM, and TypeLibType carries the type-library flags as a raw number.
	/// Members must keep their order, because inserting, removing or moving one shifts the vtable
	/// slots that every later member calls through.
	/// </summary>
	[Guid("76766D37-63F0-4BAD-A250-381F6A7F6A4A")]
	[ComImport]
	[TypeLibType(4304)]
	public interface _CBusinessObjectUtils
	{
		/// <summary>
		/// The argument is marked In only, so the BSTR is sent to the COM side and never copied
		/// back into the caller's string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809348)]
		string MakeCustomPrefix([MarshalAs(UnmanagedType.BStr)] [In] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809349)]
		bool HasCustomPrefix([MarshalAs(UnmanagedType.BStr)] [In] string Value);
		/// <summary>
		/// Declared without a setter, so callers can only read it. Unlike its neighbours it has no
		/// DispId or MethodImpl attribute, but its place between HasCustomPrefix and GetDataObject
		/// still fixes its vtable slot.
		/// </summary>
		string CustomPrefix { [return: MarshalAs(UnmanagedType.BStr)] get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809351)]
		CDataObject GetDataObject([MarshalAs(UnmanagedType.BStr)] [In] string DataObjectKey);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809352)]
		CDataObject GetSystemDataObject([MarshalAs(UnmanagedType.BStr)] [In] string DataObjectKey);

		/// <summary>
		/// DataObjectId is an optional ref BSTR defaulting to "", so callers may omit it. When they
		/// pass a variable, the COM side can write into it, and the caller sees the new value after
		/// the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809354)]
		ISection GetSectionFromDataSource([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] [DefaultParameterValue("")] ref string DataObjectId);

		/// <summary>
		/// Takes an MSXML2 DOM element and a member as interface pointers and returns a 32-bit COM
		/// long.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809355)]
		int GetRelationIDFromElement([MarshalAs(UnmanagedType.Interface)] [In] IXMLDOMElement Element, [MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809357)]
		bool IsTableWithSafeID([MarshalAs(UnmanagedType.BStr)] [In] string SourceTable);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809360)]
		bool IsSectionReadOnly([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809361)]
		bool IsViewSection([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809366)]
		string FormatMemberName([MarshalAs(UnmanagedType.BStr)] [In] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809367)]
		string FormatSectionName([MarshalAs(UnmanagedType.BStr)] [In] string Name);

		/// <summary>
		/// DataTypeEnum crosses by value as its integer value, and the description comes back as a
		/// BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809368)]
		string GetDataTypeDesc([In] DataTypeEnum DataType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809369)]
		string GetDataTypeSQL([In] DataTypeEnum DataType);

		/// <summary>
		/// Only the first three arguments are required. Both separators default to " - ", one
		/// through DefaultParameterValue and one through a C# default, so a call with just
		/// DataObjectKey, Section and Member sends " - " for each. The result is a VARIANT surfaced
		/// as object, so callers must cast it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809370)]
		object BuildDataSourceString([MarshalAs(UnmanagedType.BStr)] [In] string DataObjectKey, [MarshalAs(UnmanagedType.BStr)] [In] string Section, [MarshalAs(UnmanagedType.BStr)] [In] string Member, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string ParentMember, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string Criterias, [Optional] [In] bool CascadeDelete, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string SecondDisplayMember, [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue(" - ")] [Optional] [In] string SecondDisplayMemberSeparator, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string FormID, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string ThirdDisplayMember, [MarshalAs(UnmanagedType.BStr)] [In] string ThirdDisplayMemberSeparator = " - ");

		/// <summary>
		/// The result comes back through ref parameters whose names and types mirror
		/// BuildDataSourceString's inputs: key, section, member, parent member, second and third
		/// member with separators, cascade flag, criteria and form id. DataSource and
		/// ParseDataSource (default true) are the only input-only arguments. Any omitted ref
		/// argument simply discards the value the COM side writes to it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809371)]
		void RetrieveDataSourceSetting([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string DataObjectKey, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string Section, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string Member, [MarshalAs(UnmanagedType.BStr)] [DefaultParameterValue("")] [Optional] [In] [Out] ref string ParentMember, [MarshalAs(UnmanagedType.BStr)] [Optional] [In] [Out] ref string SecondaryMember, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string SecondaryMemberSeparator, [Optional] [Out] [In] ref bool CascadeDelete, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string Criterias, [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string FormID, [DefaultParameterValue(true)] [Optional] [In] bool ParseDataSource, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string ThirdMember, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string ThirdMemberSeparator);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809372)]
		string MergeDataSourceString([MarshalAs(UnmanagedType.BStr)] [In] string DataSourcePrimary, [MarshalAs(UnmanagedType.BStr)] [In] string DataSourceToMerge);

		/// <summary>
		/// ParseSection carries IDispatchConstant, so omitting it sends a null IDispatch rather
		/// than a missing-argument VARIANT. DisplayText is an optional ref BSTR that the callee may
		/// fill.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809373)]
		int GetDataSourceIDFromText([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.BStr)] [In] string Text, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string DisplayText, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [Optional] [In] ISection ParseSection);

		/// <summary>
		/// ID defaults to 0 and CustomDataSource to "". SourceSection and IsValid are ref outputs,
		/// and IsValid crosses as a VARIANT_BOOL. The value itself returns as an untyped VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809374)]
		object GetDataSourceValue([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [DefaultParameterValue(0)] [Optional] [In] int ID, [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string CustomDataSource, [Optional] [Out] [In] ref ISection SourceSection, [Optional] [Out] [In] ref bool IsValid);

		/// <summary>
		/// Both collections are passed by reference, so the callee may fill them or hand back
		/// different Collection objects. A caller that keeps them between calls must hold on to the
		/// references it gets back.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809375)]
		string GetDataSourceValueEx([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [In] int ID, [MarshalAs(UnmanagedType.Interface)] [In] ISection Section, [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref VBA.Collection CachedSectionsValues, [MarshalAs(UnmanagedType.Interface)] [In] [Out] ref VBA.Collection CachedSections);

		/// <summary>
		/// ID is an optional VARIANT. When it is omitted from C#, Type.Missing is sent, which
		/// reaches COM as a missing-parameter VARIANT rather than as zero.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809376)]
		string GetExternalIDDisplayValue([MarshalAs(UnmanagedType.Interface)] [In] IMember Member, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object ID);

		/// <summary>
		/// Returns a Scripting.Dictionary object, not a managed dictionary, so it is read through
		/// its COM members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809377)]
		Dictionary GetExternalMemberDisplayValues([MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		/// <summary>
		/// MemberList is an optional VARIANT passed by reference, so the callee can replace what
		/// the caller's variable holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809379)]
		ISection GetCustomSection([MarshalAs(UnmanagedType.BStr)] [In] string SQLQuery, [MarshalAs(UnmanagedType.Struct)] [Optional] [In] [Out] ref object MemberList);

		/// <summary>
		/// MemberList is required and by reference. ValueIfNothing defaults to true when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809380)]
		bool CheckMembersExistsInDatabase([MarshalAs(UnmanagedType.Struct)] [In] [Out] ref object MemberList, [In] bool ValueIfNothing = true);

		/// <summary>
		/// Of the ten parameters only DataSource is required. UseID defaults to true and ID to 0,
		/// and an omitted TargetMember arrives as a null IDispatch. DataSourceSection is the only
		/// ref output. PreviousCriterias, PreviousParameters and Parameters cross as untyped
		/// VARIANTs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809383)]
		IDataSource GetDataSource([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [In] [Optional] IMember TargetMember, [DefaultParameterValue(true)] [In] [Optional] bool UseID, [MarshalAs(UnmanagedType.BStr)] [In] [Optional] string Criterias, [DefaultParameterValue(0)] [Optional] [In] int ID, [MarshalAs(UnmanagedType.Interface)] [Optional] [Out] [In] ref ISection DataSourceSection, [MarshalAs(UnmanagedType.Interface)] [In] [Optional] ISection Section, [MarshalAs(UnmanagedType.Struct)] [Optional] [In] object PreviousCriterias, [MarshalAs(UnmanagedType.Struct)] [Optional] [In] object PreviousParameters, [MarshalAs(UnmanagedType.Struct)] [In] [Optional] object Parameters);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809384)]
		IMember GetExternalIDDisplayMember([MarshalAs(UnmanagedType.BStr)] [In] string DataSource);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809385)]
		object GetDefaultValue([MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809386)]
		ISections GetSections([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809387)]
		string GetDataObjectIDFromSectionName([MarshalAs(UnmanagedType.BStr)] [In] string SectionName, [MarshalAs(UnmanagedType.BStr)] [In] [Optional] string ExternalConnectionString);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809388)]
		string GetSectionDescription([MarshalAs(UnmanagedType.BStr)] [In] string SectionName, [MarshalAs(UnmanagedType.BStr)] [In] [Optional] string ExternalConnectionString);

		/// <summary>
		/// The SAFEARRAY of BSTRs returned by COM is marshaled into a new managed string array.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809389)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
		string[] GetGlobalEventActionsList();

		/// <summary>
		/// An omitted Parameters argument is sent as a null IDispatch, because of
		/// IDispatchConstant.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809390)]
		void ExecuteGlobalEventActions([MarshalAs(UnmanagedType.BStr)] [In] string GlobalEvent, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [Optional] [In] LormeVio.CParameters Parameters);

		/// <summary>
		/// Connection is optional but has no IDispatchConstant, unlike the Connection parameter of
		/// GetDataObjects. ExtensionModuleID defaults to "" and GetAllUnique to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809391)]
		CActions GetGlobalActionsFromDB([MarshalAs(UnmanagedType.Interface)] [In] [Optional] SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.BStr)] [In] string ExtensionModuleID = "", [In] bool GetAllUnique = false);

		/// <summary>
		/// Both arguments are optional. Only Connection becomes a null IDispatch when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809392)]
		CDataObjects GetDataObjects([MarshalAs(UnmanagedType.Interface)] [In] [Optional] LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [In] [Optional] SysaFen.CConnection Connection);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809393)]
		VBA.Collection GetDataObjectsInfo();

		/// <summary>
		/// DefaultOrderBy is sent as "" when the caller leaves it out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809395)]
		string GetHeaderCriteria([MarshalAs(UnmanagedType.Interface)] [In] ISection Header, [MarshalAs(UnmanagedType.BStr)] [In] string Criteria, [MarshalAs(UnmanagedType.BStr)] [In] string DefaultOrderBy = "");

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809396)]
		bool ShowMemberDescription();

		/// <summary>
		/// Returns nothing, so the only outcome a caller can observe is through the Sections object
		/// it passed, or an exception raised from a failing COM HRESULT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809397)]
		void SetSectionsSecurity([MarshalAs(UnmanagedType.BStr)] [In] string DataObjectId, [MarshalAs(UnmanagedType.Interface)] [In] ISections Sections, [In] bool ReadOnly);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809398)]
		void HandleOptimisticUpdateConflicts([MarshalAs(UnmanagedType.Interface)] [In] CConflicts Conflicts, [MarshalAs(UnmanagedType.Interface)] [In] ISections Sections);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809399)]
		string GetDetailRelationFieldName([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809400)]
		int GetSectionIDValue([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809401)]
		string GetDataObjectHeaderNameByID([MarshalAs(UnmanagedType.BStr)] [In] string DataObjectId, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [Optional] [In] CDataObjects DataObjects);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809402)]
		string GetSectionIDName([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		/// <summary>
		/// SupportExternalID defaults to true, so a one-argument call checks the type with that
		/// flag set.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809403)]
		bool IsSearchSupportedDataType([In] DataTypeEnum Value, [In] bool SupportExternalID = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809404)]
		bool IsNumericDataType([In] DataTypeEnum Value);

		/// <summary>
		/// The argument and the return value are both marshaled as VARIANTs, which lets any COM
		/// value type, including null, cross without conversion on the managed side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809405)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ReplaceNull([MarshalAs(UnmanagedType.Struct)] [In] object Value, [In] DataTypeEnum DataType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809406)]
		IMember GetMember([MarshalAs(UnmanagedType.Interface)] [In] ISection Section, [MarshalAs(UnmanagedType.BStr)] [In] string MemberName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809407)]
		ISection GetHeaderSection([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		/// <summary>
		/// ClearSource and Clone both default to true, so passing only the target and source
		/// members sends true for both flags.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809408)]
		void CopyMembers([MarshalAs(UnmanagedType.Interface)] [In] IMembers TargetMembers, [MarshalAs(UnmanagedType.Interface)] [In] IMembers SourceMembers, [In] bool ClearSource = true, [In] bool Clone = true);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809409)]
		bool IsSubSectionMember([MarshalAs(UnmanagedType.BStr)] [In] string MemberName, [MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809410)]
		bool CanReadDataSourceDisplayField([MarshalAs(UnmanagedType.BStr)] [In] string DataSource);

		/// <summary>
		/// CustomSelect defaults to "" and OpenDataset to true. An omitted ParseSection arrives as
		/// a null IDispatch.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809411)]
		IDataSet GetDataSetFromDataSource([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.BStr)] [In] string Criterias, [MarshalAs(UnmanagedType.Struct)] [Optional] [In] object Parameters, [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] [Optional] [In] string CustomSelect, [DefaultParameterValue(true)] [Optional] [In] bool OpenDataset, [MarshalAs(UnmanagedType.Interface)] [Optional] [IDispatchConstant] [In] ISection ParseSection);

		/// <summary>
		/// Section, CustomSelect and OpenDataset are by reference, so the callee can write them
		/// back. OpenDataset defaults to true on the way in. CastToVarchar defaults to false and is
		/// input-only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809412)]
		IDataSet GetAutoCompleteDataSet([MarshalAs(UnmanagedType.BStr)] [In] string DataSource, [MarshalAs(UnmanagedType.BStr)] [In] string Criterias, [MarshalAs(UnmanagedType.Struct)] [Optional] [In] object Parameters, [MarshalAs(UnmanagedType.Interface)] [Optional] [Out] [In] ref ISection Section, [MarshalAs(UnmanagedType.BStr)] [Optional] [Out] [In] ref string CustomSelect, [DefaultParameterValue(true)] [Optional] [Out] [In] ref bool OpenDataset, [DefaultParameterValue(false)] [Optional] [In] bool CastToVarchar, [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [Optional] [In] ISection ParseSection);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809414)]
		string GetMemberSourceFieldSafeCast([MarshalAs(UnmanagedType.Interface)] [In] IMember Member, [In] bool AppendAlias = true);

		/// <summary>
		/// WhereClause and OrderByClause are required ref BSTRs, so callers must supply variables,
		/// and both receive the callee's output.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809415)]
		void SplitCriteria([MarshalAs(UnmanagedType.BStr)] [In] string Criteria, [MarshalAs(UnmanagedType.BStr)] [Out] [In] ref string WhereClause, [MarshalAs(UnmanagedType.BStr)] [Out] [In] ref string OrderByClause);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809416)]
		void RemoveRefreshMembers([MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809417)]
		void ClearDataSet([MarshalAs(UnmanagedType.Interface)] [In] IDataSet DataSet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809418)]
		CQueries MergeSystemQueries([MarshalAs(UnmanagedType.Interface)] [In] CQueries SystemQueries, [MarshalAs(UnmanagedType.Interface)] [In] CQueries UserQueries);

		/// <summary>
		/// MergeIndexes defaults to false here and in MergeSystemDataObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809419)]
		CDataObjects MergeSystemDataObjects([MarshalAs(UnmanagedType.Interface)] [In] CDataObjects SystemDataObjects, [MarshalAs(UnmanagedType.Interface)] [In] CDataObjects UserDataObjects, [In] bool MergeIndexes = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809420)]
		CDataObject MergeSystemDataObject([MarshalAs(UnmanagedType.Interface)] [In] CDataObject SystemDataObject, [MarshalAs(UnmanagedType.Interface)] [In] CDataObject UserDataObject, [In] bool MergeIndexes = false);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809421)]
		CQueries GetQueriesFromSystemDBXML([MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [In] [Optional] LormeVio.IProgress Progress);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809422)]
		CDataObjects GetDataObjectsFromSystemDBXML([MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] [In] [Optional] LormeVio.IProgress Progress);

		/// <summary>
		/// The bookmark comes back as an untyped VARIANT, the same type RestoreBookmark takes, so
		/// it can be handed back unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809423)]
		object SaveBookmark([MarshalAs(UnmanagedType.Interface)] [In] IDataSet DataSet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809424)]
		void RestoreBookmark([MarshalAs(UnmanagedType.Interface)] [In] IDataSet DataSet, [MarshalAs(UnmanagedType.Struct)] [In] object Bookmark);

		/// <summary>
		/// Filter and Bookmark are ref outputs whose types match RestoreFilter's by-value inputs,
		/// so a caller can pass them straight from this call to that one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809425)]
		void SaveFilter([MarshalAs(UnmanagedType.Interface)] [In] IDataSet DataSet, [MarshalAs(UnmanagedType.BStr)] [Out] [In] ref string Filter, [MarshalAs(UnmanagedType.Struct)] [Out] [In] ref object Bookmark);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809426)]
		void RestoreFilter([MarshalAs(UnmanagedType.Interface)] [In] IDataSet DataSet, [MarshalAs(UnmanagedType.BStr)] [In] string Filter, [MarshalAs(UnmanagedType.Struct)] [In] object Bookmark);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809427)]
		bool CompareParameters([MarshalAs(UnmanagedType.Struct)] [In] object Param1, [MarshalAs(UnmanagedType.Struct)] [In] object Param2);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809432)]
		void ClearSectionCache([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809433)]
		void ClearMemberVirtualValue([MarshalAs(UnmanagedType.Interface)] [In] IMember Member, [In] bool RequestVirtualValueOnDemand = true);

		/// <summary>
		/// CustomSelect is passed by reference, so the caller's string variable is replaced with
		/// the callee's version. DirectAppend and CastToVarchar both default to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809446)]
		bool AppendMemberToCustomSelect([MarshalAs(UnmanagedType.BStr)] [Out] [In] ref string CustomSelect, [MarshalAs(UnmanagedType.Interface)] [In] IMember Member, [In] bool DirectAppend = false, [In] bool CastToVarchar = false);

		/// <summary>
		/// TargetSection is optional without IDispatchConstant. CopyPermissions defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809449)]
		IMember AddVirtualMemberFromMember([MarshalAs(UnmanagedType.Interface)] [In] IMember Member, [MarshalAs(UnmanagedType.BStr)] [In] string NewName, [MarshalAs(UnmanagedType.Interface)] [Optional] [In] ISection TargetSection, [In] bool CopyPermissions = false);

		/// <summary>
		/// Criterias crosses as a SAFEARRAY of VARIANTs by reference, so the callee can hand back a
		/// different array. Result is a ref BSTR written by the callee.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809450)]
		bool MergeCriterias([MarshalAs(UnmanagedType.BStr)] [Out] [In] ref string Result, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] [Out] [In] ref object[] Criterias);

		/// <summary>
		/// HasNotes and HasAttachments are optional ref VARIANT_BOOLs. Callers that omit them
		/// receive only the combined return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809451)]
		bool SectionHasNotesOrAttachments([MarshalAs(UnmanagedType.Interface)] [In] ISection Section, [Optional] [Out] [In] ref bool HasNotes, [Optional] [Out] [In] ref bool HasAttachments);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809456)]
		bool RecordHasAttachments([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809457)]
		bool MemberHasAttachments([MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809458)]
		ISection GetSectionByName([MarshalAs(UnmanagedType.BStr)] [In] string Name, [MarshalAs(UnmanagedType.Interface)] [In] CDataObjects DataObjects);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809459)]
		void RaiseApplicationEvent([In] ApplicationEventsEnum ApplicationEvent, [MarshalAs(UnmanagedType.Interface)] [In] CEvents Events, [MarshalAs(UnmanagedType.Interface)] [In] LormeVio.CProperties Properties, [MarshalAs(UnmanagedType.Interface)] [In] LormeVio.CParameters CustomParameters);

		/// <summary>
		/// Cancel, DataValidationError, Member and CurrentRecordOnly are optional ref outputs that
		/// the COM side may set. A caller that needs to react to Cancel must pass a variable and
		/// read it after the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809460)]
		void RaiseDataSetEvent([In] DataSetEvents DataSetEvent, [MarshalAs(UnmanagedType.Interface)] [In] CEvents Events, [MarshalAs(UnmanagedType.Interface)] [In] LormeVio.CProperties Properties, [Optional] [In] bool IsNewRecord, [Optional] [In] bool Final, [Optional] [Out] [In] ref bool Cancel, [MarshalAs(UnmanagedType.Interface)] [Optional] [Out] [In] ref IDataValidationError DataValidationError, [MarshalAs(UnmanagedType.Interface)] [Optional] [Out] [In] ref IMember Member, [Optional] [Out] [In] ref bool CurrentRecordOnly);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809461)]
		LormeVio.CParameters GetApplicationEventsCustomParameters([In] int EventID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809462)]
		LormeVio.CParameters GetDataSetEventsCustomParameters([In] int EventID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809463)]
		IMember GetFirstUniqueField([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809464)]
		bool IsUniqueMember([MarshalAs(UnmanagedType.Interface)] [In] IMember Member);

		/// <summary>
		/// RecordId crosses as a 32-bit COM long. Table and field names are sent as BSTRs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809465)]
		bool IsRecordUsedInRelation([In] int RecordId, [MarshalAs(UnmanagedType.BStr)] [In] string RelationTable, [MarshalAs(UnmanagedType.BStr)] [In] string RelationFieldName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809467)]
		IMembers GetSectionDescriptionMembers([MarshalAs(UnmanagedType.Interface)] [In] ISection Section);

		/// <summary>
		/// Both arguments are required BSTRs, and the value returns as a BSTR string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809469)]
		string GetFieldValueFromDataObjects([MarshalAs(UnmanagedType.BStr)] [In] string FieldName, [MarshalAs(UnmanagedType.BStr)] [In] string ObjectID);
	}
}
