/*
 * Declares the managed views of COM interfaces that an external component implements:
 * general-ledger transactions, inventory adjustments, inventory transactions, the inventory
 * updater, and matrix associations. None of the members has a managed body. Each interface is
 * ComImport, so every call is routed to the COM object behind the reference, which must expose the
 * interface ID in its Guid attribute. Strings are marshalled as BSTR, decimal amounts as OLE
 * CURRENCY and object parameters as VARIANT. Enums from SyraLia and the validation-error interface
 * from EvmeVio are shared with other namespaces.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security;
    using System.Windows.Forms;

    /// <summary>
    /// There is no InterfaceType attribute, so the runtime treats this as a dual interface and
    /// calls through the vtable. The declaration order of the members must therefore stay matched
    /// to the component, because inserting or reordering a method would call the wrong slot. The
    /// Guid must equal the component's interface ID, or casting a COM object to this type throws
    /// InvalidCastException.
    /// </summary>
    [ComImport, TypeLibType((short) 4304), Guid("6B52A282-7E74-48D7-9374-C48EC0949F94")]
    public interface _CGLTransaction
    {
        /// <summary>
        /// Each DispId fixes the dispatch identifier used by late-bound IDispatch callers. Changing
        /// one breaks name-based dispatch even though vtable calls keep working.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void BeginNewGLTransaction();
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void CompleteTransaction();
        /// <summary>
        /// When omitted, DeleteExistingEntries is true and TransactionIndex is 1. C# compiles these
        /// defaults into each call site, so changing them here only affects callers that are
        /// recompiled.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall)]
        void EditGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In] bool DeleteExistingEntries = true, [In] short TransactionIndex = 1);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000A)]
        void EditGLTransactionBySequence([In] int SeqNo, [In] bool DeleteExistingEntries = true);
        /// <summary>
        /// RecAmnt crosses as CURRENCY, a 64-bit fixed-point value with four decimal places, so the
        /// decimal must fit that range when it is converted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000B)]
        void UpdateGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In] int ExAcctId, [In, MarshalAs(UnmanagedType.Currency)] decimal RecAmnt);
        /// <summary>
        /// Only the first seven parameters are required. Omitted arguments take their
        /// DefaultParameterValue where one is given: for example, Conciliated becomes false and
        /// ExCurrencyId becomes -1. ExchangeRate is sent as a VARIANT holding the short 1 when left
        /// out. Optional ints without a default, such as ExSegmentId, arrive as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000C)]
        void InsertGLEntry([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] DateTime GLDate, [In, MarshalAs(UnmanagedType.Currency)] decimal DetAmntAccrual, [In, MarshalAs(UnmanagedType.BStr)] string DetDesc, [In] int ExProjId, [In] int ExAcctId, [In] int ExSrcKeyVal, [In, Optional, MarshalAs(UnmanagedType.BStr)] string DetRef, [In, Optional, DefaultParameterValue(false)] bool Conciliated, [In, Optional, DefaultParameterValue(-1)] int ExCurrencyId, [In, Optional, MarshalAs(UnmanagedType.Currency)] decimal ForeignAmnt, [In, Optional, MarshalAs(UnmanagedType.Struct), DefaultParameterValue((short) 1)] object ExchangeRate, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string FITID, [In, Optional, MarshalAs(UnmanagedType.BStr), DefaultParameterValue("")] string Remarks, [In, Optional] int ExBankConcilHistoryId, [In, Optional] bool InventoryEntry, [In, Optional] bool Unconciliated, [In, Optional] int ExSegmentId, [In, Optional] bool WIPEntry, [In, Optional, DefaultParameterValue(false)] bool ARAPAdjustmentEntry, [In, Optional, MarshalAs(UnmanagedType.BStr)] string ChqNo, [In, Optional] int ExActivityId);
        /// <summary>
        /// Entry is passed by reference as an interface pointer, so the component may replace it,
        /// and the caller's variable then refers to whatever object comes back.
        /// </summary>
        [DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall)]
        void InsertGLEntryEx([In, Out, MarshalAs(UnmanagedType.Interface)] ref CGLEntry Entry);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000E)]
        void DeleteGLTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        [DispId(0x6003000F), MethodImpl(MethodImplOptions.InternalCall)]
        void ResetGLTransaction();
    }

    /// <summary>
    /// The same layout rules as the ledger interface apply: vtable order and the Guid must match
    /// the component.
    /// </summary>
    [ComImport, Guid("A752C95F-50EA-4CD8-8540-6C1E8C301ECC"), TypeLibType((short) 4304)]
    public interface _CIVAdjustments
    {
        /// <summary>
        /// AdjustmentDate is an optional ref with a DateTimeConstant default. C# lets COM callers
        /// omit both the argument and the ref keyword, and when a variable is passed the component
        /// can write a new date into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        void FlagInventoryDirty([In, Out, Optional, DateTimeConstant(599264352000000000L)] ref DateTime AdjustmentDate);
        /// <summary>
        /// The bool result comes straight from the component. DataValidationError is an in/out
        /// interface reference through which the component can hand back an object.
        /// MatrixAssociationId is a trailing parameter that defaults to 0.
        /// </summary>
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        bool AdjustQtyStock([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal QtyStock, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Cmnt, [In, Optional] int InWarehouseId, [In, Optional] int ExSegmentId, [In, Optional] int ExProjectId, [In, Optional, DefaultParameterValue(false)] bool UseStockQtyFiltered, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError, [In] int MatrixAssociationId = 0);
        /// <summary>
        /// ExWarehouseId comes last here and defaults to 0. This differs from AdjustNextCost, where
        /// the warehouse precedes ExSegmentId, so positional arguments cannot be copied between the
        /// two calls.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        bool AdjustLastCost([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal LastCost, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Cmnt, [In, Optional] int ExSegmentId, [In, Out, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In] int ExWarehouseId = 0);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        bool AdjustAvgCost([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal AvgCost, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, MarshalAs(UnmanagedType.BStr), Optional] string Source, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Cmnt, [In, Optional] int ExSegmentId, [In, Out, Optional, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In] int ExWarehouseId = 0);
        /// <summary>
        /// The parameter list matches AdjustQtyStock minus the trailing MatrixAssociationId, so a
        /// call that passes that id cannot be switched to this method unchanged.
        /// </summary>
        [DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall)]
        bool AdjustFLQtyStock([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal QtyStock, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Cmnt, [In, Optional] int InWarehouseId, [In, Optional] int ExSegmentId, [In, Optional] int ExProjectId, [In, Optional, DefaultParameterValue(false)] bool UseStockQtyFiltered, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000B)]
        bool AdjustNextCost([In] int InItemId, [In, MarshalAs(UnmanagedType.Currency)] decimal NewCost, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime AdjustmentDate, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Source, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Cmnt, [In, Optional, DefaultParameterValue(0)] int ExWarehouseId, [In, Optional] int ExSegmentId, [In, Out, IDispatchConstant, MarshalAs(UnmanagedType.Interface), Optional] ref EvmeVio.IDataValidationError DataValidationError);
    }

    /// <summary>
    /// As with the other interfaces, member order and the Guid must track the COM definition
    /// exactly.
    /// </summary>
    [TypeLibType((short) 4304), ComImport, Guid("6D4EB29A-5A27-4F3C-A384-8260C5DB2B1B")]
    public interface _CIVTransaction
    {
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
        void BeginNewInventoryTransaction();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void CompleteTransaction();
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        void EditFirstInventoryTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        /// <summary>
        /// The defaults are the same as in the ledger edit: DeleteExistingEntries true and
        /// TransactionIndex 1 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        void EditInventoryTransaction([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal, [In] bool DeleteExistingEntries = true, [In] short TransactionIndex = 1);
        /// <summary>
        /// Entry is passed in only, unlike InsertGLEntryEx, so the caller's reference is never
        /// replaced by the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void InsertTransactionEntryEx([In, MarshalAs(UnmanagedType.Interface)] CIVEntry Entry);
        /// <summary>
        /// TrxType is marshalled as the enum's underlying integer. When omitted, Invoiced is true
        /// and ExAdjAcctId is 0, and the other optional ids arrive as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000A)]
        void InsertTransactionEntry([In] int ExItemId, [In] DateTime DetDate, [In] SyraLia.TransactionTypeEnum TrxType, [In, MarshalAs(UnmanagedType.Currency)] decimal Qty, [In, MarshalAs(UnmanagedType.Currency)] decimal Cost, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string DetRef, [In] int ExSrcKeyVal, [In] int ExDetId, [In, Optional] int ExWarehouseId, [In, Optional] int ExProjId, [In, Optional, DefaultParameterValue(true)] bool Invoiced, [DefaultParameterValue(0), In, Optional] int ExAdjAcctId, [In, Optional] int ExSegmentId, [In, Optional] int ExMatrixAssociationId, [In, Optional] int ExActivityId);
        [DispId(0x6003000B), MethodImpl(MethodImplOptions.InternalCall)]
        void DeleteTransactionEntry([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
        /// <summary>
        /// The marshaller converts the returned BSTR into a managed string and frees the native
        /// copy.
        /// </summary>
        [DispId(0x6003000C), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        string GetTypeString([In] SyraLia.TransactionTypeEnum TrxType);
        [DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall)]
        bool IsGLTransactionExist([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int ExSrcKeyVal);
    }

    /// <summary>
    /// Declaration order and the Guid must match the component, as for the interfaces above.
    /// </summary>
    [Guid("61D427C2-4236-4C4C-868B-7791875BE339"), ComImport, TypeLibType((short) 4304)]
    public interface _CIVUpdater
    {
        /// <summary>
        /// Both parameters have defaults, so a bare call passes iutIncremental and ShowProgress
        /// true.
        /// </summary>
        [DispId(0x6003000D), MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateInventory([In] SyraLia.InventoryUpdateTypeEnum InventoryUpdateType = SyraLia.InventoryUpdateTypeEnum.iutIncremental, [In] bool ShowProgress = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000E)]
        void ResetGeneralLedgerInventoryEntries();
        /// <summary>
        /// The result arrives as a VARIANT unpacked into an object, so callers must check its
        /// runtime type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000F)][return: MarshalAs(UnmanagedType.Struct)]
        object CheckIWBAccountBalance();
    }

    /// <summary>
    /// ComConversionLoss marks that some type-library information could not be represented in this
    /// managed declaration.
    /// </summary>
    [TypeLibType((short) 4304), Guid("7814BAC7-E05A-48AD-B985-6D6E8A99FE05"), ComConversionLoss, ComImport]
    public interface _CMatrixAssoc
    {
        /// <summary>
        /// get_MatrixID and set_MatrixID share one DispId because they are the get and put halves
        /// of a single COM property. SpecialName keeps them as plain methods, so callers invoke
        /// them directly rather than through a C# property.
        /// </summary>
        [DispId(0x68030010), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        int get_MatrixID();
        /// <summary>
        /// The new id is passed by reference, matching the component's put signature.
        /// </summary>
        [SpecialName, DispId(0x68030010), MethodImpl(MethodImplOptions.InternalCall)]
        void set_MatrixID([In, Out] ref int p0);
        /// <summary>
        /// ForceRefill is false when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030014)]
        void FillCacheTable([In] bool ForceRefill = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030016)]
        void ClearCacheTable();
        [DispId(0x60030017), MethodImpl(MethodImplOptions.InternalCall)]
        void ClearCache();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030019)]
        void SynchronizeMatrixAssociations([In] bool ClearPreviousAssociations = false);
        /// <summary>
        /// DynamicQuery, ColumnCount and KeyColumns are required, while GroupColumns is optional.
        /// MatrixAssociationIdColumn defaults to the column name ExMatrixAssociationId, and the
        /// result comes back as a BSTR converted to a string.
        /// </summary>
        [DispId(0x60030022), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        string GenerateDynamic2DMatrixDisplaySQL([In, MarshalAs(UnmanagedType.BStr)] string DynamicQuery, [In] int ColumnCount, [MarshalAs(UnmanagedType.BStr), In] string KeyColumns, [Optional, MarshalAs(UnmanagedType.BStr), In] string GroupColumns, [MarshalAs(UnmanagedType.BStr), In] string MatrixAssociationIdColumn = "ExMatrixAssociationId");
    }

    /// <summary>
    /// Member order and the Guid must mirror the component's interface definition.
    /// </summary>
    [ComImport, Guid("27A9285F-C300-48D6-A7A9-0EAB0E83BA06"), TypeLibType((short) 4304)]
    public interface _CMatrixAssocs
    {
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In] int MatrixID);
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)]
        void AddByDimensionID([In] int DimensionID);
        /// <summary>
        /// Key crosses as a VARIANT, so any value the interop layer can wrap in one compiles here.
        /// Which kinds of key are accepted is decided by the component.
        /// </summary>
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Key);
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void ClearCaches();
        /// <summary>
        /// ClearPreviousAssociations is false when omitted, the same default as the
        /// single-association version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000A)]
        void SynchronizeMatrixAssociations([In] bool ClearPreviousAssociations = false);
    }
}
