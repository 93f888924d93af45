/*
 * Declares a managed proxy for a COM class so .NET code can create that object and call its
 * synchronization services. No member has a managed body: each is extern with InternalCall, so the
 * runtime forwards every call to the COM object and converts arguments as the MarshalAs attributes
 * direct. Strings cross as BSTRs, and sections, connections, recordsets and progress objects cross
 * as COM interface pointers. Optional parameters marked IDispatchConstant default to a null
 * dispatch pointer when omitted, and the class holds no managed state of its own.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using EvmeVio;
    using SysaFen;
    using LormeVio;
    using RalleRix;
    using VBA;


    /// <summary>
    /// ComImport with this Guid makes `new CSynchronizationHelperClass()` ask COM to create the
    /// object registered under that CLSID. ClassInterface(0) is ClassInterfaceType.None, so no
    /// class interface is generated, and callers reach members through the three implemented
    /// interfaces.
    /// </summary>
    [ComImport()]
    [Guid("F156CB5D-1852-49F5-AC2B-77011889315B")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(((short)(0)))]
    public class CSynchronizationHelperClass : _CSynchronizationHelper, CSynchronizationHelper, LormeVio._ISyncAction {

        /// <summary>
        /// The getter and setter share DispId 1745027077, so late-bound callers see them as a
        /// single property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027077)]
        public virtual extern SyncActivationStatusEnum get_SyncActivationResult();

        /// <summary>
        /// The value is passed by ref to match the COM property's by-reference argument, so the COM
        /// side can write back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027077)]
        public virtual extern void set_SyncActivationResult([In()] [Out()] ref SyncActivationStatusEnum p0);

        /// <summary>
        /// Follows the same getter/setter pattern as SyncActivationResult, but under its own shared
        /// DispId 1745027076.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027076)]
        public virtual extern SyncTrackChangesStatusEnum get_SyncDBTrackChangesStatus();

        /// <summary>
        /// As with the other setter, the enum travels by reference rather than by value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027076)]
        public virtual extern void set_SyncDBTrackChangesStatus([In()] [Out()] ref SyncTrackChangesStatusEnum p0);

        /// <summary>
        /// Takes no arguments, so the answer rests entirely on state held by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        public virtual extern bool IsSyncronizationEnabled();

        /// <summary>
        /// Name is marshaled as a BSTR, so a null managed string arrives on the COM side as a null
        /// BSTR rather than an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        public virtual extern bool IsSyncSystemTable([In()] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// The marshaler converts the returned BSTR into a managed string and frees the COM copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetXMLDataReadQueryString([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// Takes only a member name. IsMemberSyncable, further down, also takes the owning section.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        public virtual extern bool IsSyncMemberByName([In()] [MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// The section crosses as a COM interface pointer, so any ISection implementation exposed
        /// to COM can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        public virtual extern bool IsSectionSyncable([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// Every parameter after ID is optional. To set ExcludeSyncColumns alone, use a named
        /// argument; otherwise the connection, progress and recordset must be supplied positionally
        /// first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ComputeRowChecksum([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] int ID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] LormeVio.IProgress Progress, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CRecordset Recordset, [In()] bool ExcludeSyncColumns = false);

        /// <summary>
        /// Takes the same arguments as ComputeRowChecksum minus Progress. Code switched from one
        /// method to the other must drop that argument, or the later positional arguments shift
        /// onto the wrong parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCheckSumSQLString2([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] int ID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CRecordset Recordset, [In()] bool ExcludeSyncColumns = false);

        /// <summary>
        /// MembersString is in/out with a default of "". The COM side may replace it, and the
        /// caller's variable holds the new text after the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExSrcKeyValGuidQuery([In()] int TableId, [In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.BStr)] string MemberName, [In()] [MarshalAs(UnmanagedType.BStr)] string JoinAlias, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CRecordset RcData, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection, [In()] [Out()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string MembersString);

        /// <summary>
        /// Only the section and an integer value are required; the connection is optional.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExternalGuidFromId([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection ExternalSection, [In()] int MemberValue, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Takes the same leading arguments as GetExSrcKeyValGuidQuery but has no JoinAlias or
        /// MembersString, so nothing is written back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExSrcKeyValGuidFromId([In()] int TableId, [In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.BStr)] string MemberName, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CRecordset RcData, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Takes only the section and returns a fresh managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExternalFieldsListString([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// GUID and TableName are both strings, so swapping them still compiles; the order must
        /// follow the declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        public virtual extern int GetIdFromGuidByTableName([In()] [MarshalAs(UnmanagedType.BStr)] string GUID, [In()] [MarshalAs(UnmanagedType.BStr)] string TableName, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// The result comes back as a COM boolean, converted to a managed bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        public virtual extern bool FillAutomatedFieldsValues([In()] [MarshalAs(UnmanagedType.BStr)] string TableName, [In()] [MarshalAs(UnmanagedType.BStr)] string SyncName, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// The only parameter is the optional connection, so the method can be called with no
        /// arguments at all.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CalculateStructuralChecksum([In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Takes no input; the returned BSTR becomes a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSiteIdentifier();

        /// <summary>
        /// Returns the same enum type as the SyncActivationResult property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        public virtual extern SyncActivationStatusEnum ActivateSynchronization([In()] [MarshalAs(UnmanagedType.BStr)] string SyncName, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// DataFilter is in/out and defaults to "", so the COM side can rewrite the filter the
        /// caller passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset GetRecordsUsingDirectSQL([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [Out()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] ref string DataFilter, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Both version values cross as COM CURRENCY, a 64-bit integer scaled by 10,000, so only
        /// four decimal places are carried. VersionTo's DecimalConstant(4, 0, 0, 0, 0) is zero at
        /// scale four, that is 0.0000. Here DataFilter is passed by value, so COM-side changes to
        /// it are not returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset GetEditedRecordsUsingTrackChanges([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.Currency)] decimal VersionFrom, [In()] [Optional()] [MarshalAs(UnmanagedType.Currency)] [DecimalConstant(4, 0, ((uint)(0)), ((uint)(0)), ((uint)(0)))] decimal VersionTo, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string DataFilter, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Uses the same currency-marshaled version pair and zero default as the edited-records
        /// method, but takes no data filter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset GetDeletedRecordsUsingTrackChanges([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.Currency)] decimal VersionFrom, [In()] [Optional()] [MarshalAs(UnmanagedType.Currency)] [DecimalConstant(4, 0, ((uint)(0)), ((uint)(0)), ((uint)(0)))] decimal VersionTo, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Shares ExecuteSyncImport's parameter list of an ID, an optional progress and an optional
        /// connection, and reports through SyncResultEnum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        public virtual extern SyncResultEnum ExecuteSyncExport([In()] int ID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] LormeVio.IProgress Progress, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Maps an enum value to a returned string; no connection is involved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809403)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDatabaseSignatureResultText([In()] SignatureCompareResult DatabaseSignatureResult);

        /// <summary>
        /// Has the same shape as ExecuteSyncExport, so the two are interchangeable at the call site
        /// apart from the direction they name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809404)]
        public virtual extern SyncResultEnum ExecuteSyncImport([In()] int ID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] LormeVio.IProgress Progress, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// FromID defaults to -1 and Context to "" when omitted; only SyncRelationID is required.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809407)]
        public virtual extern bool SendEmailNotifications([In()] int SyncRelationID, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Context, [In()] [Optional()] [DefaultParameterValue(-1)] int FromID, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// The VARIANT result becomes a managed object whose runtime type follows the variant type,
        /// for example a BSTR becomes a string and a 4-byte integer an int, so check the type
        /// before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809411)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetNonMemberValue([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.BStr)] string NonMemberName, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// CheckInTombStoneTableAlso defaults to false, so callers get the wider check only by
        /// passing true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809412)]
        public virtual extern bool IsRecordExists([In()] [MarshalAs(UnmanagedType.Interface)] CSyncRecord SyncGroupingRecord, [In()] [Optional()] [DefaultParameterValue(false)] bool CheckInTombStoneTableAlso, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// ResultCode defaults to 0. The method returns nothing, so callers get no confirmation
        /// that the entry was written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809418)]
        public virtual extern void WriteSyncLogEntry([In()] EvmeVio.LogManagerTypeEnum LogType, [In()] [MarshalAs(UnmanagedType.BStr)] string Description, [In()] [MarshalAs(UnmanagedType.BStr)] string Result, [In()] int ResultCode = 0);

        /// <summary>
        /// This method and the two after it take a data object, a section or a member as a COM
        /// interface pointer and report with a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809420)]
        public virtual extern bool AddSyncCreatorToDataObject([In()] [MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809421)]
        public virtual extern bool AddSyncCreatorToSection([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809422)]
        public virtual extern bool AddSyncCreatorToMember([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.IMember Member);

        /// <summary>
        /// The string is passed by value, so the input is never changed in place; callers must use
        /// the returned string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809423)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string AddSyncCreatorToDataSourceString([In()] [MarshalAs(UnmanagedType.BStr)] string DataSourceString);

        /// <summary>
        /// The result is a VBA.Collection reached through COM, so its items are indexed from 1, not
        /// 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809424)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetSyncLogExportResultCodes([In()] bool Detailed);

        /// <summary>
        /// Mirrors GetSyncLogExportResultCodes for import codes, and the Detailed flag works the
        /// same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809425)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetSyncLogImportResultCodes([In()] bool Detailed);

        /// <summary>
        /// SectionDescriptionMembers is an optional in/out interface reference. The COM side may
        /// replace it, so the caller's variable can point to a different IMembers object
        /// afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809426)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCurrentTransactionDescription([In()] [MarshalAs(UnmanagedType.BStr)] string RecordGuid, [In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] ref EvmeVio.IMembers SectionDescriptionMembers);

        /// <summary>
        /// Takes content instead of a record GUID, but handles SectionDescriptionMembers by
        /// reference in the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809427)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTransactionDescriptionByContent([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.BStr)] string Content, [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] ref EvmeVio.IMembers SectionDescriptionMembers);

        /// <summary>
        /// Delay defaults to sdrUndefined when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809429)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSyncDataRetentionDelayString([In()] SyncDataRetentionDelayEnum Delay = SyncDataRetentionDelayEnum.sdrUndefined);

        /// <summary>
        /// Uses the same enum and sdrUndefined default as the string form but returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809430)]
        public virtual extern int GetSyncDataRetentionDelayDays([In()] SyncDataRetentionDelayEnum Delay = SyncDataRetentionDelayEnum.sdrUndefined);

        /// <summary>
        /// Takes a transaction count and returns an int, with no connection parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809431)]
        public virtual extern int GetSyncFilesMaximumSize([In()] int TransactionsCount);

        /// <summary>
        /// Returns the same SyncActivationStatusEnum as ActivateSynchronization. Here Delay is
        /// required, unlike in the two retention-delay getters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809433)]
        public virtual extern SyncActivationStatusEnum ChangeSyncDataRetentionDelay([In()] SyncDataRetentionDelayEnum Delay, [In()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] SysaFen.CConnection Connection);

        /// <summary>
        /// Needs both the section and the member name, unlike IsSyncMemberByName.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809434)]
        public virtual extern bool IsMemberSyncable([In()] [MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In()] [MarshalAs(UnmanagedType.BStr)] string MemberName);

        /// <summary>
        /// Carries no DispId attribute, unlike the members above. Progress is passed by reference
        /// in both directions, so the caller's progress variable can be replaced.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Also carries no DispId. The bool parameter has no MarshalAs attribute, so it uses the
        /// default COM boolean marshaling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
}
