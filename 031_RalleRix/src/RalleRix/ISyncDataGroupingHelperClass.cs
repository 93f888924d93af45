/*
 * Wraps a COM helper for grouping sync data around transactions and external relations. Lookups
 * keyed by record ID, data-object ID, table, section or member name return Scripting dictionaries,
 * VBA collections, BSTR strings or a string array. Two callbacks report when a transaction import
 * is complete and when the whole process is complete. Several calls also hand results back through
 * ref parameters, so callers must read those parameters after the call as well as the return
 * value.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("96116264-FFD3-42F9-8672-8EBA8055CA74")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class ISyncDataGroupingHelperClass : _ISyncDataGroupingHelper, 
        ISyncDataGroupingHelper
    {
        #region ISyncDataGroupingHelper Members
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        public virtual extern bool IsTransactionTypeRecord(
            [In] int RecordId,
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section,
            [In, Out]ref int TransactionRecordId,
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string TransactionDataObjectId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary GetTransactionTypeDataObjects();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030002)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetTransactionTypeRecords(
            [In] int RecordId,
            [In, MarshalAs(UnmanagedType.BStr)] string DataObjectId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary GetExSourceDataObjectsId(
            [In, MarshalAs(UnmanagedType.BStr)] string TableName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetDataObjectImplicitRelations(
            [In, MarshalAs(UnmanagedType.BStr)] string DataObjectId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030005)]
        public virtual extern bool IsExternalRelationMember(
            [In, MarshalAs(UnmanagedType.BStr)] string SectionName,
            [In, MarshalAs(UnmanagedType.BStr)] string MemberName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetExternalRelationSection(
            [In, MarshalAs(UnmanagedType.BStr)] string SectionName,
            [In, MarshalAs(UnmanagedType.BStr)] string MemberName,
            [In,Out,MarshalAs(UnmanagedType.Interface)] ref SysaFen.CRecordset Recordset);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
        public virtual extern string[] GetExternalRelationsMembers(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSourceField(
            [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern LormeVio.CProperties GetRecordInsertAdditionalValues(
            [In, MarshalAs(UnmanagedType.Interface)] CSyncRecord Record);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000A)]
        public virtual extern bool CanImportTransaction(
            [In] SyncRelationshipEnum RelationType, 
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref CSyncTransaction SyncGroupingTransaction, 
            [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Reason);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000B)]
        public virtual extern void OnTransactionImportComplete(
            [In, MarshalAs(UnmanagedType.Interface)] CSyncTransaction Transaction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6003000C)]
        public virtual extern void OnProcessComplete();
        #endregion
    }
}
