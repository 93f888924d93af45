/*
 * Declares managed wrappers for COM classes that post general-ledger entries and transactions,
 * inventory adjustments and transactions, inventory updates and matrix associations. Each class is
 * ComImport with a fixed CLSID, so `new` creates the COM object and every extern method forwards
 * through the runtime to it. The wrappers keep no fields, so any state between calls, such as an
 * open transaction, lives in the COM object. Strings travel as BSTR, `object` parameters and
 * returns as VARIANT, and `decimal` amounts as COM CURRENCY, a 64-bit integer scaled by 10,000
 * that holds four decimal places.
 */
namespace ValraTro
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType value 2 is the FCanCreate flag, which marks the class as creatable.
    /// ClassInterfaceType.None generates no class interface of its own, so COM sees only the
    /// implemented interfaces. ExchangeRate is a VARIANT property with three accessors sharing one
    /// DispId: let_ assigns a value, set_ assigns an object reference, and get_ reads it back.
    /// </summary>
    [ComImport, Guid("5C573802-3FF6-4920-98F0-B4F26A5BF157"), TypeLibType((short) 2), ClassInterface(ClassInterfaceType.None)]
    public class CGLEntryClass : _CGLEntry, CGLEntry
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x4003000d), SpecialName]
        public virtual extern void let_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);
        /// <summary>
        /// The by-ref VARIANT is marked In only, so changes the COM side makes to it are not copied
        /// back to the caller.
        /// </summary>
        [DispId(0x4003000d), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void set_ExchangeRate([In, MarshalAs(UnmanagedType.Struct)] ref object ExchangeRate);
        /// <summary>
        /// Returns a new entry through its CGLEntry interface rather than as the class type, so
        /// callers use interface members on the copy.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CGLEntry Clone();
        /// <summary>
        /// Returns the VARIANT as `object`, so callers must cast to the type they expect; its
        /// runtime type depends on what was stored.
        /// </summary>
        [DispId(0x4003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_ExchangeRate();
    }

    /// <summary>
    /// Every member is dispatched to the COM object; this wrapper imposes no order between the
    /// begin, edit, insert and complete calls.
    /// </summary>
    [Guid("292425BA-1FEA-4396-856C-89C4599A1EA3"), TypeLibType((short) 2), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CGLTransactionClass : _CGLTransaction, CGLTransaction
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern void BeginNewGLTransaction();
        /// <summary>
        /// Takes no arguments, so it acts on whatever transaction the COM object currently holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        public virtual extern void CompleteTransaction();
        /// <summary>
        /// An entry is addressed by a source string plus an integer key; the same pair is used by
        /// EditGLTransaction and UpdateGLTransaction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        public virtual extern void DeleteGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        /// <summary>
        /// C# callers that omit the last two arguments pass true for DeleteExistingEntries and 1
        /// for TransactionIndex, because of the DefaultParameterValue attributes.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EditGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In, Optional, DefaultParameterValue(true)] bool DeleteExistingEntries, [In, Optional, DefaultParameterValue((short) 1)] short TransactionIndex);
        /// <summary>
        /// Addresses a transaction by sequence number instead of the source/key pair;
        /// DeleteExistingEntries defaults to true here as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        public virtual extern void EditGLTransactionBySequence([In] int SeqNo, [In, Optional, DefaultParameterValue(true)] bool DeleteExistingEntries);
        /// <summary>
        /// Only the first seven parameters are required. Omitted optionals take their declared
        /// defaults: ExCurrencyId -1, ExchangeRate a boxed short 1 sent as a VARIANT, empty FITID
        /// and Remarks, and false for Conciliated and ARAPAdjustmentEntry. Optional value-type
        /// parameters with no declared default, such as ForeignAmnt or ExSegmentId, receive zero or
        /// false. Amounts are sent as CURRENCY, so digits past four decimal places are not carried.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        public virtual extern void InsertGLEntry([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] DateTime GLDate, [In, MarshalAs(UnmanagedType.Currency)] decimal DetAmntAccrual, [In, MarshalAs(UnmanagedType.BStr)] string DetDesc, [In] int ExProjId, [In] int ExAcctId, [In] int ExSrcKeyVal, [Optional, MarshalAs(UnmanagedType.BStr), In] string DetRef, [Optional, In, DefaultParameterValue(false)] bool Conciliated, [Optional, In, DefaultParameterValue(-1)] int ExCurrencyId, [Optional, In, MarshalAs(UnmanagedType.Currency)] decimal ForeignAmnt, [Optional, In, DefaultParameterValue((short) 1), MarshalAs(UnmanagedType.Struct)] object ExchangeRate, [MarshalAs(UnmanagedType.BStr), Optional, In, DefaultParameterValue("")] string FITID, [MarshalAs(UnmanagedType.BStr), Optional, In, DefaultParameterValue("")] string Remarks, [Optional, In] int ExBankConcilHistoryId, [Optional, In] bool InventoryEntry, [Optional, In] bool Unconciliated, [Optional, In] int ExSegmentId, [Optional, In] bool WIPEntry, [Optional, In, DefaultParameterValue(false)] bool ARAPAdjustmentEntry, [Optional, MarshalAs(UnmanagedType.BStr), In] string ChqNo, [Optional, In] int ExActivityId);
        /// <summary>
        /// The entry is passed by reference both in and out, so after the call the variable may
        /// point to a different CGLEntry object.
        /// </summary>
        [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InsertGLEntryEx([In, Out, MarshalAs(UnmanagedType.Interface)] ref CGLEntry Entry);
        /// <summary>
        /// Takes no arguments and returns nothing, so callers get no result back from the reset.
        /// </summary>
        [DispId(0x6003000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ResetGLTransaction();
        /// <summary>
        /// RecAmnt is sent as CURRENCY; the entry is located by source, key and account id.
        /// </summary>
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void UpdateGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In] int ExAcctId, [In, MarshalAs(UnmanagedType.Currency)] decimal RecAmnt);
    }

    /// <summary>
    /// Every Adjust method returns a bool and takes an optional by-ref DataValidationError object.
    /// An unset AdjustmentDate takes the DateTimeConstant default declared on each method.
    /// </summary>
    [TypeLibType((short) 2), Guid("699ECCAB-CB33-4969-9816-4DC2D8C10C2C"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class CIVAdjustmentsClass : _CIVAdjustments, CIVAdjustments
    {
        // Methods
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FlagInventoryDirty([In, Out, Optional, DateTimeConstant(599264352000000000L)] ref DateTime AdjustmentDate);
        /// <summary>
        /// ExWarehouseId is a normal C# optional parameter with default 0, placed after the by-ref
        /// error parameter. IDispatchConstant marks the error parameter's default as an IDispatch
        /// null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern bool AdjustAvgCost([In] int InItemId, [MarshalAs(UnmanagedType.Currency), In] decimal AvgCost, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [MarshalAs(UnmanagedType.BStr), Optional, In] string Source, [Optional, MarshalAs(UnmanagedType.BStr), In] string Cmnt, [Optional, In] int ExSegmentId, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError, [In] int ExWarehouseId = 0);
        /// <summary>
        /// UseStockQtyFiltered defaults to false. This overload has no trailing warehouse or matrix
        /// parameter, unlike AdjustQtyStock.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool AdjustFLQtyStock([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal QtyStock, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [MarshalAs(UnmanagedType.BStr), In, Optional] string Source, [Optional, MarshalAs(UnmanagedType.BStr), In] string Cmnt, [In, Optional] int InWarehouseId, [In, Optional] int ExSegmentId, [Optional, In] int ExProjectId, [Optional, DefaultParameterValue(false), In] bool UseStockQtyFiltered, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError);
        /// <summary>
        /// Same parameter layout as AdjustAvgCost, with LastCost as the CURRENCY amount.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern bool AdjustLastCost([In] int InItemId, [MarshalAs(UnmanagedType.Currency), In] decimal LastCost, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [Optional, MarshalAs(UnmanagedType.BStr), In] string Cmnt, [Optional, In] int ExSegmentId, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError, [In] int ExWarehouseId = 0);
        /// <summary>
        /// Shares AdjustFLQtyStock's parameters and adds a trailing MatrixAssociationId that C#
        /// callers may omit, defaulting to 0.
        /// </summary>
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool AdjustQtyStock([In] int InItemId, [MarshalAs(UnmanagedType.Currency), In] decimal QtyStock, [Optional, In, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr), Optional] string Cmnt, [Optional, In] int InWarehouseId, [Optional, In] int ExSegmentId, [In, Optional] int ExProjectId, [Optional, In, DefaultParameterValue(false)] bool UseStockQtyFiltered, [Out, Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError, [In] int MatrixAssociationId = 0);
        /// <summary>
        /// ExWarehouseId is declared through DefaultParameterValue(0) and sits before ExSegmentId,
        /// so its position differs from AdjustAvgCost and AdjustLastCost.
        /// </summary>
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool AdjustNextCost([In] int InItemId, [MarshalAs(UnmanagedType.Currency), In] decimal NewCost, [DateTimeConstant(599264352000000000L), Optional, In] DateTime AdjustmentDate, [Optional, MarshalAs(UnmanagedType.BStr), In] string Source, [Optional, MarshalAs(UnmanagedType.BStr), In] string Cmnt, [Optional, In, DefaultParameterValue(0)] int ExWarehouseId, [Optional, In] int ExSegmentId, [MarshalAs(UnmanagedType.Interface), Optional, IDispatchConstant, In, Out] ref EvmeVio.IDataValidationError DataValidationError);
    }

    /// <summary>
    /// Inventory transaction wrapper built like CGLTransactionClass: entries are addressed by a
    /// source string and integer key, and state is held by the COM object.
    /// </summary>
    [TypeLibType((short) 2), ClassInterface(ClassInterfaceType.None), Guid("A6F21870-E609-4763-B2C3-63282F99D1DC"), ComImport]
    public class CIVTransactionClass : _CIVTransaction, CIVTransaction
    {
        // Methods
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void BeginNewInventoryTransaction();
        /// <summary>
        /// Has its own DispId, separate from CGLTransactionClass.CompleteTransaction, so the two
        /// are distinct COM members despite sharing a name.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CompleteTransaction();
        /// <summary>
        /// Removes entries matching the source/key pair; returns nothing, so callers cannot tell
        /// from this call whether anything was removed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        public virtual extern void DeleteTransactionEntry([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        /// <summary>
        /// Takes only the source/key pair, with no DeleteExistingEntries or TransactionIndex
        /// options.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern void EditFirstInventoryTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        /// <summary>
        /// When the last two arguments are omitted, DeleteExistingEntries defaults to true and
        /// TransactionIndex to 1, matching EditGLTransaction.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EditInventoryTransaction([MarshalAs(UnmanagedType.BStr), In] string Source, [In] int ExSrcKeyVal, [In, Optional, DefaultParameterValue(true)] bool DeleteExistingEntries, [Optional, In, DefaultParameterValue((short) 1)] short TransactionIndex);
        /// <summary>
        /// Returns a BSTR string for a TransactionTypeEnum value; the text comes from the COM
        /// object.
        /// </summary>
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetTypeString([In] SyraLia.TransactionTypeEnum TrxType);
        /// <summary>
        /// The first nine parameters are required. Invoiced defaults to true and ExAdjAcctId to 0.
        /// The other optional ids receive 0 when omitted.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InsertTransactionEntry([In] int ExItemId, [In] DateTime DetDate, [In] SyraLia.TransactionTypeEnum TrxType, [MarshalAs(UnmanagedType.Currency), In] decimal Qty, [MarshalAs(UnmanagedType.Currency), In] decimal Cost, [MarshalAs(UnmanagedType.BStr), In] string Source, [MarshalAs(UnmanagedType.BStr), In] string DetRef, [In] int ExSrcKeyVal, [In] int ExDetId, [Optional, In] int ExWarehouseId, [In, Optional] int ExProjId, [Optional, DefaultParameterValue(true), In] bool Invoiced, [Optional, DefaultParameterValue(0), In] int ExAdjAcctId, [Optional, In] int ExSegmentId, [In, Optional] int ExMatrixAssociationId, [Optional, In] int ExActivityId);
        /// <summary>
        /// Unlike InsertGLEntryEx, the entry is passed In only, so the caller's reference is never
        /// replaced.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InsertTransactionEntryEx([In, MarshalAs(UnmanagedType.Interface)] CIVEntry Entry);
        /// <summary>
        /// Returns whether an entry exists for the given source/key pair, letting callers check
        /// before editing or deleting.
        /// </summary>
        [DispId(0x6003000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsGLTransactionExist([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
    }

    /// <summary>
    /// Besides its own interfaces, the class implements a multi-step action interface and a
    /// cancellable action interface, whose Execute and Cancel members carry no DispId here.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType((short) 2), Guid("C397C0D9-49ED-4F25-9C7A-354AA20BF546")]
    public class CIVUpdaterClass : _CIVUpdater, CIVUpdater, RalleRix._ISyncMultiStepAction, EvmeVio._ICancellableAction
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object CheckIWBAccountBalance();
        /// <summary>
        /// Runs one numbered step and reports through the supplied progress object; the bool result
        /// comes from the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] LormeVio.IProgress Progress, [In] int Step);
        /// <summary>
        /// Called through the cancellable-action interface; it takes no arguments, so it acts on
        /// whatever work the object is running.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Cancel();
        /// <summary>
        /// Takes no arguments and acts on the object's current ledger inventory entries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        public virtual extern void ResetGeneralLedgerInventoryEntries();
        /// <summary>
        /// Both parameters have C# defaults, so a bare call requests an incremental update with
        /// progress shown.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        public virtual extern void UpdateInventory([In] SyraLia.InventoryUpdateTypeEnum InventoryUpdateType = SyraLia.InventoryUpdateTypeEnum.iutIncremental, [In] bool ShowProgress = true);
    }

    /// <summary>
    /// Matrix association wrapper with a cache that can be cleared, refilled and synchronized, plus
    /// a MatrixID property.
    /// </summary>
    [Guid("7AF4E95B-3892-4693-89A9-AF9EF12AEC83"), TypeLibType((short) 2), ComConversionLoss, ClassInterface(ClassInterfaceType.None), ComImport]
    public class CMatrixAssocClass : _CMatrixAssoc, CMatrixAssoc
    {
        // Methods
        [DispId(0x60030017), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ClearCache();
        /// <summary>
        /// Has a separate DispId from ClearCache, so the two are distinct COM calls.
        /// </summary>
        [DispId(0x60030016), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ClearCacheTable();
        /// <summary>
        /// Returns generated SQL text as a BSTR. GroupColumns is optional, and
        /// MatrixAssociationIdColumn defaults to "ExMatrixAssociationId" when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030022)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GenerateDynamic2DMatrixDisplaySQL([In, MarshalAs(UnmanagedType.BStr)] string DynamicQuery, [In] int ColumnCount, [MarshalAs(UnmanagedType.BStr), In] string KeyColumns, [MarshalAs(UnmanagedType.BStr), In, Optional] string GroupColumns, [MarshalAs(UnmanagedType.BStr), In] string MatrixAssociationIdColumn = "ExMatrixAssociationId");
        /// <summary>
        /// ClearPreviousAssociations defaults to false when omitted.
        /// </summary>
        [DispId(0x60030019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SynchronizeMatrixAssociations([In, Optional, DefaultParameterValue(false)] bool ClearPreviousAssociations);
        /// <summary>
        /// ForceRefill defaults to false, so a bare call passes false.
        /// </summary>
        [DispId(0x60030014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FillCacheTable([In, Optional, DefaultParameterValue(false)] bool ForceRefill);
        /// <summary>
        /// The setter takes its value by reference, marked In and Out, so the COM object can change
        /// the caller's int during the assignment.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030010), SpecialName]
        public virtual extern void set_MatrixID([In, Out] ref int p0);
        /// <summary>
        /// Shares DispId 0x68030010 with set_MatrixID; together they form the MatrixID property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030010), SpecialName]
        public virtual extern int get_MatrixID();
    }
}
