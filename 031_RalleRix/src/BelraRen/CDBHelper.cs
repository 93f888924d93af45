/*
 * Binds a creatable COM database helper. Each extern stub is forwarded by the runtime to the COM
 * object registered under the class Guid, so no managed logic runs here. The methods read schema
 * (tables, columns, view columns, indexes), commit data objects, relations and sections, and
 * switch change tracking on or off per table or per database. Most take an optional connection.
 * The commit methods also take an optional progress object and bool switches whose defaults are
 * fixed in these signatures, so a caller who omits a switch gets the value shown.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("DA15BB8E-9A5B-4124-B395-A321693075F7"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CDBHelperClass : _CDBHelper, CDBHelper
    {
        /// <summary>
        /// Connection is optional and passed by ref In/Out, so a supplied connection variable may
        /// hold a different reference when the call returns. GetTables, GetColumns and GetIndexes
        /// pass their connection the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060002)]
        public virtual extern bool TableExists([In, MarshalAs(UnmanagedType.BStr)] string TableName, [Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        [DispId(0x60060003), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetTables([Out, In, Optional, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMembers GetColumns([MarshalAs(UnmanagedType.BStr), In] string TableName, [Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        /// <summary>
        /// Unlike the other schema reads, this takes a query string and no connection parameter.
        /// </summary>
        [DispId(0x60060005), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IMembers GetViewColumns([In, MarshalAs(UnmanagedType.BStr)] string Query);
        [DispId(0x60060012), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IIndexes GetIndexes([MarshalAs(UnmanagedType.BStr), In] string TableName, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref SysaFen.CConnection Connection);
        /// <summary>
        /// Both the collection and the single data object are ref In/Out, so the COM side may
        /// replace either. Omitted switches are sent as Silent false, UpdateIndexes true and
        /// RemoveDeletedColumns true, so turning off either of the last two needs an explicit
        /// false.
        /// </summary>
        [DispId(0x60060018), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CommitDataObject([MarshalAs(UnmanagedType.Interface), In, Out] ref RalleRix.CDataObjects DataObjects, [In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObject DataObject, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref SysaFen.CConnection Connection, [MarshalAs(UnmanagedType.Interface), In, Out, Optional] ref LormeVio.IProgress Progress, [In] bool Silent=false, [In] bool UpdateIndexes=true, [In] bool RemoveDeletedColumns=true);
        /// <summary>
        /// Connection is ref but not optional here, so callers must supply one, unlike in
        /// CommitDataObject. AllowDrop and AllowCreate have no default, and AllRelations is sent as
        /// false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060019)]
        public virtual extern bool CommitRelations([MarshalAs(UnmanagedType.Interface), In, Out] ref RalleRix.CDataObjects DataObjects, [In] bool AllowDrop, [In] bool AllowCreate, [In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, In, Out, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, [In] bool AllRelations=false);
        /// <summary>
        /// IsExternalDataObject gets its false default through DefaultParameterValue with Optional,
        /// not a C# default, but callers see the same effect. The switches are sent as
        /// RemoveDeletedColumns true, Silent false and UpdateIndexes true when omitted.
        /// DataObjectID is marshaled as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006001b)]
        public virtual extern bool CommitSections([MarshalAs(UnmanagedType.Interface), In, Out] ref EvmeVio.ISections Sections, [Optional, In, DefaultParameterValue(false)] bool IsExternalDataObject, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [Optional, Out, In, MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, [In] bool RemoveDeletedColumns=true, [In] bool Silent=false, [In] bool UpdateIndexes=true, [MarshalAs(UnmanagedType.BStr), In] string DataObjectID="");
        /// <summary>
        /// Connection is required, as in CommitRelations, while Progress may be left out.
        /// </summary>
        [DispId(0x60060022), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveAllRelations([MarshalAs(UnmanagedType.Interface), In, Out] ref SysaFen.CConnection Connection, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress);
        /// <summary>
        /// The Sync_ methods take Connection by value and In only, so the caller's reference cannot
        /// be replaced, unlike the ref connections above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060044)]
        public virtual extern bool Sync_ReActivateTrackChangesAndDeleteTriggers([Optional, MarshalAs(UnmanagedType.Interface), In] SysaFen.CConnection Connection);
        /// <summary>
        /// IDispatchConstant makes the omitted default of Connection a dispatch wrapper around
        /// null. Leaving the argument out therefore sends a null IDispatch instead of failing to
        /// bind.
        /// </summary>
        [DispId(0x6006004d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Sync_ValidDBUserRole([MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006004e)]
        public virtual extern bool Sync_ValidDBCompatibility([MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] SysaFen.CConnection Connection);
        [DispId(0x6006004f), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Sync_ValidDBVersion([MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] SysaFen.CConnection Connection);
        /// <summary>
        /// TableName is an object marshaled as a VARIANT through UnmanagedType.Struct, so here it
        /// is not typed as a string, unlike in Sync_FillAutomatedFieldsValues.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060051)]
        public virtual extern bool Sync_ActivateTrackChangesOnTable([In, MarshalAs(UnmanagedType.Struct)] object TableName, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] SysaFen.CConnection Connection);
        /// <summary>
        /// Delay is sent as sdrUndefined when the caller leaves it out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060052)]
        public virtual extern bool Sync_ActivateTrackChangesOnDB([MarshalAs(UnmanagedType.Interface), In, Optional, IDispatchConstant] SysaFen.CConnection Connection, [In] RalleRix.SyncDataRetentionDelayEnum Delay=RalleRix.SyncDataRetentionDelayEnum.sdrUndefined);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060053)]
        public virtual extern bool Sync_DeActivateTrackChangesOnTable([In, MarshalAs(UnmanagedType.Struct)] object TableName, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] SysaFen.CConnection Connection);
        /// <summary>
        /// TableName is a required BSTR, and Connection follows the same null-dispatch default as
        /// the other Sync_ methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060054)]
        public virtual extern bool Sync_FillAutomatedFieldsValues([MarshalAs(UnmanagedType.BStr), In] string TableName, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] SysaFen.CConnection Connection);
    }
}
