/*
 * Declares the COM dual interface through which .NET code calls an external edit-set component; it
 * holds no logic of its own, so every call is marshalled across COM. Its members fall into three
 * groups. Readers build object collections from a database connection or from an MSXML element.
 * Writers turn those collections back into MSXML elements. The rest are commit, import, export and
 * merge calls, most of which report through a bool. A progress object appears in most signatures
 * and a connection in many, often passed by ref so the component can hand back a replaced
 * instance.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with the Guid tells the runtime this is an existing COM interface with that IID.
    /// No InterfaceType is given, so it defaults to dual, matching FDual, and managed calls are
    /// bound through vtable slots in declaration order. Reordering, adding or removing members
    /// would shift those slots and send calls to the wrong native method, so keep the order exactly
    /// as it is. The TypeLibType flags only record type-library attributes such as hidden and
    /// non-extensible.
    /// </summary>
    [ComImport, Guid("DF281B52-B85D-4893-9905-EFCBA661FBF7"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FOleAutomation | TypeLibTypeFlags.FDispatchable)]
    public interface _CEditSetHelper
    {
        /// <summary>
        /// Each DispId is the identifier late-bound callers use through IDispatch. The values are
        /// not consecutive, so they cannot be recomputed from member position and must stay paired
        /// with their member.
        /// </summary>
        [DispId(0x60070005)]
        bool RemoveCustomizations();
        /// <summary>
        /// IDispatchConstant makes the omitted Progress default a DispatchWrapper around null, so a
        /// null dispatch pointer is passed rather than a missing VARIANT.
        /// </summary>
        [DispId(0x60070006)]
        bool HasCustomizations([Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] LormeVio.IProgress Progress);
        /// <summary>
        /// Progress and Connection are [In, Out] ref, so the component may replace either object
        /// and the caller's variables hold the new reference after return. An omitted GetAllUnique
        /// becomes false and an omitted ExtensionModuleID becomes an empty string.
        /// </summary>
        [DispId(0x60070007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CDataObjects GetDataObjectsFromDB([Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref SysaFen.CConnection Connection, [Optional, In, DefaultParameterValue(false)] bool GetAllUnique, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string ExtensionModuleID);
        /// <summary>
        /// Unlike the collection reader above, Connection is passed by value here, so a connection
        /// the component opens or swaps is not handed back. DataObjectID is the only required
        /// argument.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60070008)]
        RalleRix.CDataObject GetDataObjectFromDB([MarshalAs(UnmanagedType.BStr), In] string DataObjectID, [MarshalAs(UnmanagedType.Interface), In, Optional] SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string ExtensionModuleID);
        /// <summary>
        /// GetAllUnique and ExtensionModuleID are Optional without a DefaultParameterValue, unlike
        /// the matching parameters of GetDataObjectsFromDB. An omitted value therefore comes from
        /// the type's default (false, and null for the string) rather than a declared one.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60070009)]
        CDesignerObjects GetDesignerObjectsFromDB([Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref SysaFen.CConnection Connection, [Optional, In] bool GetAllUnique, [Optional, MarshalAs(UnmanagedType.BStr), In] string ExtensionModuleID);
        /// <summary>
        /// Same parameter shape and defaults as GetDataObjectsFromDB, including by-ref Progress and
        /// Connection.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007000a)]
        RalleRix.CDataObjects GetDataObjects([MarshalAs(UnmanagedType.Interface), Optional, Out, In] ref LormeVio.IProgress Progress, [Out, MarshalAs(UnmanagedType.Interface), Optional, In] ref SysaFen.CConnection Connection, [Optional, DefaultParameterValue(false), In] bool GetAllUnique, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string ExtensionModuleID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007000b)]
        RalleRix.CDataObject GetDataObject([MarshalAs(UnmanagedType.BStr), In] string DataObjectID, [Optional, In, MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string ExtensionModuleID);
        /// <summary>
        /// Element is a required [In, Out] ref, so the caller must supply a variable and the
        /// component may replace the element in it; Progress is optional.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007000c)]
        RalleRix.CDataObjects GetDataObjectsFromXML([Out, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element, [Out, MarshalAs(UnmanagedType.Interface), Optional, In] ref LormeVio.IProgress Progress);
        [DispId(0x6007000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CDesignerObjects GetDesignerObjects([MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref LormeVio.IProgress Progress, [In, Optional, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, In, DefaultParameterValue(false)] bool GetAllUnique, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string ExtensionModuleID);
        /// <summary>
        /// Connection is by ref here, while the sibling GetDataObjectFromDB takes it by value.
        /// IncludeAllModules defaults to false and sits after ExtensionModuleID, so positional
        /// callers must supply the module ID first.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007000e)]
        _IDesignerObject GetDesignerObjectFromDB([MarshalAs(UnmanagedType.BStr), In] string ObjectID, [Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string ExtensionModuleID, [Optional, DefaultParameterValue(false), In] bool IncludeAllModules);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007000f)]
        CDesignerObjects GetDesignerObjectsFromXML([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Takes Progress by value and no connection at all, unlike the other designer-object
        /// readers.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60070010)]
        CDesignerObjects GetDesignerObjectsFromSystemObjects([MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.IProgress Progress);
        /// <summary>
        /// Returns nothing: all six header values come back through the ref strings. Each is
        /// optional, so a caller receives only the ones it passes. Element is the only required
        /// input and is passed by value.
        /// </summary>
        [DispId(0x60070011)]
        void GetEditSetHeader([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element, [MarshalAs(UnmanagedType.BStr), Optional, In, Out] ref string LastCommit, [Optional, In, Out, MarshalAs(UnmanagedType.BStr)] ref string LastCommitUsers, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string FrameworkVersion, [Out, In, Optional, MarshalAs(UnmanagedType.BStr)] ref string FrameworkMinVersion, [Out, In, Optional, MarshalAs(UnmanagedType.BStr)] ref string FrameworkMaxVersion, [Optional, In, Out, MarshalAs(UnmanagedType.BStr)] ref string DatabaseID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x60070016)]
        RalleRix.CQueries GetQueriesFromDB([In, MarshalAs(UnmanagedType.Interface), Optional, Out] ref LormeVio.IProgress Progress, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, DefaultParameterValue(""), In, MarshalAs(UnmanagedType.BStr)] string ExtensionModuleID);
        [DispId(0x60070017)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CQueries GetQueriesFromXML([MarshalAs(UnmanagedType.Interface), In, Out] ref MSXML2.IXMLDOMElement Element, [In, Optional, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        /// <summary>
        /// UnmanagedType.Struct on an object return marshals a VARIANT, so callers receive a value
        /// typed as object and must cast it themselves.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60070018)]
        object GetGlobalActionsFromDB([Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface), Optional, In] SysaFen.CConnection Connection, [Optional, In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string ExtensionModuleID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007001a)]
        MSXML2.IXMLDOMElement GetPermissionsFromDB([Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007001b)]
        RalleRix.CUsers GetUsersFromDB([MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref LormeVio.IProgress Progress);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007001c)]
        RalleRix.CRoles GetRolesFromDB([Optional, MarshalAs(UnmanagedType.Interface), In, Out] ref LormeVio.IProgress Progress);
        [DispId(0x6007001d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CUsers GetUsersFromXML([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Takes DataObjects by value, whereas CommitDataObjects takes it by ref and adds
        /// UpdateMergedTables. CommitDBModification defaults to true and ExtensionModule is
        /// required.
        /// </summary>
        [DispId(0x6007001f)]
        bool CommitDataObjectsEx([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObjects DataObjects, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.IAddon ExtensionModule, [MarshalAs(UnmanagedType.Interface), Optional, Out, In] ref LormeVio.IProgress Progress, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, DefaultParameterValue(true), In] bool CommitDBModification);
        /// <summary>
        /// UpdateMergedTables defaults to mtumNormal here, but Commit below defaults the same
        /// parameter to mtumAtTheEnd. Omitting it therefore selects a different mode depending on
        /// which commit entry is called.
        /// </summary>
        [DispId(0x60070020)]
        bool CommitDataObjects([Out, In, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObjects DataObjects, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.IAddon ExtensionModule, [Out, In, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, [In, Optional, MarshalAs(UnmanagedType.Interface), Out] ref SysaFen.CConnection Connection, [Optional, DefaultParameterValue(true), In] bool CommitDBModification, [In] MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumNormal);
        /// <summary>
        /// EditSetName and EditSetDateTime are BSTRs that default to empty, so the date-time
        /// travels as a string, not a DateTime. ApplyToAll defaults to false and UpdateMergedTables
        /// to mtumNormal.
        /// </summary>
        [DispId(0x60070021)]
        bool CommitDesignerObjects([MarshalAs(UnmanagedType.Interface), In] CDesignerObjects DesignerObjects, [MarshalAs(UnmanagedType.Interface), In] EvmeVio.IAddon ExtensionModule, [MarshalAs(UnmanagedType.Interface), Optional, Out, In] ref LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface), In, Optional, Out] ref SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue(""), In] string EditSetName, [In, MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string EditSetDateTime, [DefaultParameterValue(false), Optional, In] bool ApplyToAll, [In] MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumNormal);
        [DispId(0x60070022)]
        void UpdateAddonChanges([Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        [DispId(0x60070027)]
        bool CommitDesignerObjectsFromSystemDB([MarshalAs(UnmanagedType.Interface), In] LormeVio.IProgress Progress);
        /// <summary>
        /// Users is a required by-ref collection, so the component may replace it; Progress and
        /// Connection are optional by-ref as in the other commit calls.
        /// </summary>
        [DispId(0x60070029)]
        bool CommitUsers([MarshalAs(UnmanagedType.Interface), Out, In] ref RalleRix.CUsers Users, [MarshalAs(UnmanagedType.Interface), Optional, Out, In] ref LormeVio.IProgress Progress, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        /// <summary>
        /// CommitImportedEditSet defaults to false, as it does on Commit.
        /// </summary>
        [DispId(0x6007002a)]
        bool CommitPermissions([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Permissions, [MarshalAs(UnmanagedType.Interface), Optional, In, Out] ref LormeVio.IProgress Progress, [In, Optional, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, DefaultParameterValue(false), In] bool CommitImportedEditSet);
        /// <summary>
        /// Each Save...2XML method returns an MSXML element of the same type that the FromXML
        /// readers accept as Element. IsExtensionModule defaults to false.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007002b)]
        MSXML2.IXMLDOMElement SaveDataObjects2XML([Out, In, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObjects DataObjects, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, [Optional, DefaultParameterValue(false), In] bool IsExtensionModule);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007002c)]
        MSXML2.IXMLDOMElement SaveDesignerObjects2XML([Out, In, MarshalAs(UnmanagedType.Interface)] ref CDesignerObjects DesignerObjects, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, [Optional, DefaultParameterValue(false), In] bool IsExtensionModule);
        [DispId(0x6007002d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement SavePermissions2XML([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Permissions, [Out, In, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress);
        [DispId(0x6007002e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement SaveUsersObjects2XML([MarshalAs(UnmanagedType.Interface), Out, In] ref RalleRix.CUsers Users, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        [DispId(0x6007002f)]
        bool CommitQueries([MarshalAs(UnmanagedType.Interface), Out, In] ref RalleRix.CQueries Queries, [DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr), Optional, In] string ExtensionModuleID, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        [DispId(0x60070030)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement SaveQueries2XML([MarshalAs(UnmanagedType.Interface), Out, In] ref RalleRix.CQueries Queries, [In, MarshalAs(UnmanagedType.Interface), Optional, Out] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Unlike the other savers, both Actions and Progress are required and passed by value.
        /// </summary>
        [DispId(0x60070032)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement SaveGlobalActions2XML([MarshalAs(UnmanagedType.Interface), In] RalleRix.CActions Actions, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        /// <summary>
        /// Takes the header fields by value and returns a bool. It takes a Mode rather than the
        /// three framework-version strings that GetEditSetHeader reads back, so the two signatures
        /// do not mirror each other.
        /// </summary>
        [DispId(0x60070033)]
        bool WriteEditSetHeader([MarshalAs(UnmanagedType.Interface), In] MSXML2.IXMLDOMElement Element, [MarshalAs(UnmanagedType.BStr), In] string LastCommit, [MarshalAs(UnmanagedType.BStr), In] string LastCommitUsers, [In] EditSetMode Mode, [MarshalAs(UnmanagedType.BStr), In] string DatabaseID);
        /// <summary>
        /// Both compaction calls take the same Mode and Progress, and neither parameter is optional
        /// here.
        /// </summary>
        [DispId(0x60070034)]
        void CompactDBBeforeCommit([In] EditSetMode Mode, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        [DispId(0x60070035)]
        void CompactDBAfterCommit([In] EditSetMode Mode, [In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        /// <summary>
        /// Takes every collection kind read elsewhere in this interface, plus the permissions
        /// element, all by value and required, together with Mode and ExtensionModule.
        /// LastCommitGUID and UsersToUnBlock are [In, Out] ref, so results can come back through
        /// them. UpdateMergedTables defaults to mtumAtTheEnd and CommitImportedEditSet to false.
        /// </summary>
        [DispId(0x60070036)]
        bool Commit([In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObjects DataObjects, [MarshalAs(UnmanagedType.Interface), In] CDesignerObjects DesignerObjects, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CQueries Queries, [In, MarshalAs(UnmanagedType.Interface)] RalleRix.CActions GlobalActions, [MarshalAs(UnmanagedType.Interface), In] MSXML2.IXMLDOMElement Permissions, [In] EditSetMode Mode, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon ExtensionModule, [MarshalAs(UnmanagedType.BStr), In, Out, Optional, DefaultParameterValue("")] ref string LastCommitGUID, [Out, In, MarshalAs(UnmanagedType.Interface), Optional] ref VBA.Collection UsersToUnBlock, [In, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.IProgress Progress, [In] MergedTableUpdateMode UpdateMergedTables = MergedTableUpdateMode.mtumAtTheEnd, [In] bool CommitImportedEditSet = false);
        /// <summary>
        /// Silent defaults to true, so callers that omit it get the silent form.
        /// </summary>
        [DispId(0x60070039)]
        bool UninstallAddon([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.IAddon Addon, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress, [Optional, DefaultParameterValue(true), In] bool Silent);
        /// <summary>
        /// LastCommitGUID is optional and by ref, so the GUID string can be supplied, returned, or
        /// both.
        /// </summary>
        [DispId(0x6007003a)]
        void UpdateLastCommitInfo([In] bool IsExtensionModule, [Optional, Out, In, MarshalAs(UnmanagedType.BStr)] ref string LastCommitGUID);
        /// <summary>
        /// The window handle is passed as a 32-bit int, as it is for ImportEditSet.
        /// </summary>
        [DispId(0x6007003b)]
        bool ExportEditSet([In] int hWnd);
        /// <summary>
        /// FileName is by ref, so the path the caller sees may change. LoginRequired is an optional
        /// by-ref flag, false by default, that can be set on return. The result is a VARIANT.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x6007003c)]
        object ImportEditSetFromFile([Out, In, MarshalAs(UnmanagedType.BStr)] ref string FileName, [Out, In, DefaultParameterValue(false), Optional] ref bool LoginRequired);
        [DispId(0x6007003d)]
        bool ImportEditSet([In] int hWnd, [DefaultParameterValue(false), Optional, Out, In] ref bool LoginRequired);
        [DispId(0x6007003e)]
        bool ImportAddon([MarshalAs(UnmanagedType.Interface), In] EvmeVio.IAddon Addon, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] LormeVio.IProgress Progress);
        /// <summary>
        /// Mode and UsersToUnBlock are required by-ref values of the same types Commit takes, so
        /// whatever this call leaves in them can be passed on to Commit. The three edit-set strings
        /// match the kinds GetEditSetHeader returns.
        /// </summary>
        [DispId(0x6007003f)]
        bool CheckCommitRules([In, MarshalAs(UnmanagedType.BStr)] string EditSetDatabaseID, [MarshalAs(UnmanagedType.BStr), In] string EditSetLastCommit, [MarshalAs(UnmanagedType.BStr), In] string EditSetLastCommitUsers, [Out, In] ref EditSetMode Mode, [MarshalAs(UnmanagedType.Interface), In, Out] ref VBA.Collection UsersToUnBlock, [In, MarshalAs(UnmanagedType.Interface), Optional] LormeVio.IProgress Progress);
        [DispId(0x60070040)]
        bool AskForBackup([In] bool CheckCommitSettings);
        [DispId(0x60070041)]
        bool OtherApplicationsOpen();
        /// <summary>
        /// Returns a VARIANT, not a bool like OtherApplicationsOpen, so callers must inspect and
        /// cast the result.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(0x60070042)]
        object IsApplicationOpen([In] RalleRix.EditionEnum Edition);
        [DispId(0x60070047)]
        void MergeDataObjectsPermissions([MarshalAs(UnmanagedType.Interface), In] RalleRix.CDataObjects SystemDataObjects, [MarshalAs(UnmanagedType.Interface), In] RalleRix.CDataObjects UserDataObjects);
        /// <summary>
        /// MergeControlsPermissions defaults to false, so control-level permissions are left out
        /// unless requested.
        /// </summary>
        [DispId(0x60070048)]
        void MergeDesignerObjectsPermissions([MarshalAs(UnmanagedType.Interface), In] CDesignerObjects SystemDesignerObjects, [MarshalAs(UnmanagedType.Interface), In] CDesignerObjects UserDesignerObjects, [In] bool MergeControlsPermissions = false);
        [DispId(0x60070049)]
        void TransferControlsPermissions([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject SourceDesignerObject, [MarshalAs(UnmanagedType.Interface), In] _IDesignerObject TargetDesignerObject, [In, MarshalAs(UnmanagedType.Interface)] CControls SourceControls, [MarshalAs(UnmanagedType.Interface), In] CControls TargetControls);
        /// <summary>
        /// Returns nothing: each collection comes back through its optional ref parameter, so a
        /// caller passes variables for the kinds it wants. ExtensionModuleID comes first here,
        /// unlike in the single-kind readers, and has no declared default.
        /// </summary>
        [DispId(0x6007004b)]
        void GetObjectsFromDB([MarshalAs(UnmanagedType.BStr), Optional, In] string ExtensionModuleID, [MarshalAs(UnmanagedType.Interface), Optional, In] LormeVio.IProgress Progress, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref RalleRix.CDataObjects DataObjects, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref CDesignerObjects DesignerObjects, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref RalleRix.CUsers Users, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref RalleRix.CQueries Queries, [Out, In, MarshalAs(UnmanagedType.Interface), Optional] ref RalleRix.CActions GlobalActions, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Permissions);
        /// <summary>
        /// IsSystemDB, IsSystemObjects and IsSystemTemplates are required and positional, while
        /// MergeSystemObjects defaults to true. Element is passed by value, so unlike the
        /// single-kind FromXML readers, the element cannot be replaced.
        /// </summary>
        [DispId(0x6007004c)]
        void GetObjectsFromXML([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element, [In] bool IsSystemDB, [In] bool IsSystemObjects, [In] bool IsSystemTemplates, [In, Optional, DefaultParameterValue(true)] bool MergeSystemObjects, [MarshalAs(UnmanagedType.Interface), In, Optional] LormeVio.IProgress Progress, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObjects DataObjects, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref CDesignerObjects DesignerObjects, [Out, In, Optional, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CQueries Queries, [Out, In, Optional, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CActions GlobalActions, [Out, Optional, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Permissions, [MarshalAs(UnmanagedType.BStr), Optional, In] string ElementFrameworkVersion);
        /// <summary>
        /// Element is optional yet by ref, and ExtensionModuleID defaults to an empty string; the
        /// same holds for the designer-object merge below.
        /// </summary>
        [DispId(0x6007004d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CDataObjects MergeDataObjectsFromSystemDB([Out, In, MarshalAs(UnmanagedType.Interface), Optional] ref MSXML2.IXMLDOMElement Element, [Optional, MarshalAs(UnmanagedType.BStr), In, DefaultParameterValue("")] string ExtensionModuleID, [Optional, In, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        [DispId(0x6007004e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CDesignerObjects MergeDesignerObjectsFromSystemObjects([Out, Optional, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element, [MarshalAs(UnmanagedType.BStr), In, Optional, DefaultParameterValue("")] string ExtensionModuleID, [Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.IProgress Progress);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x6007004f)]
        _IDesignerObject MergeDesignerObject([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject UserObject);
        [DispId(0x60070054)]
        bool IsExtensionModuleDesignerObject([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
        /// <summary>
        /// The only parameter is an optional by-ref connection, which the component may replace.
        /// </summary>
        [DispId(0x60070056)]
        bool RefreshOptimizationTables([In, MarshalAs(UnmanagedType.Interface), Out, Optional] ref SysaFen.CConnection Connection);
    }
}
