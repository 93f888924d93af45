/*
 * Forwards each call to a COM object created from this GUID. The Show methods take an item ID plus
 * optional matrix, criteria and warehouse arguments and return a bool, several of them writing IDs
 * back through ref parameters. The three GetSum methods return COM CURRENCY values as decimal, and
 * BatchItemInsertChanges takes no arguments at all.
 */
namespace ValraTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("B64566F2-1509-455F-B51E-CA83976F3B94")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CMatrixAttributesClass : _CMatrixAttributes, CMatrixAttributes
    {
        /// <summary>
        /// ExMatrixId is [Optional] with no stated default, so an omitted value reaches COM as 0,
        /// the default of int; the later parameters fall back to the values written here.
        /// </summary>
        [DispIdAttribute(1610809380)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditQuantities([In()] int ExItemId, [In()] [Optional()] int ExMatrixId, [In()] [MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In()] int ExWarehouseId = 0, [In()] bool WarehouseReadOnly = false);

        /// <summary>
        /// ExWarehouseId and ExMatrixAssociationId are in/out: the caller's value goes in and
        /// whatever the COM side leaves there is written back, so pass variables when the result is
        /// needed; omitted ones start at 0.
        /// </summary>
        [DispIdAttribute(1610809381)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowItemAttributesQuantities([In()] int ExItemId, [In()] [Optional()] int ExMatrixId, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int ExWarehouseId, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int ExMatrixAssociationId, [In()] [MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In()] bool WarehouseReadOnly = false);

        [DispIdAttribute(1610809382)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowItemAttributesQuantitiesWarehouseTrans([In()] int ExItemId, [In()] [Optional()] int ExMatrixId, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int ExWarehouseId, [In()] [Out()] [Optional()] [DefaultParameterValue(0)] ref int ExMatrixAssociationId, [In()] [MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In()] bool WarehouseReadOnly = false);

        [DispIdAttribute(1610809383)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowItemDimOnly([In()] int ExItemId, [In()] [Out()] ref int ExMatrixAssociationId, [In()] [Optional()] int ExMatrixId, [In()] [MarshalAs(UnmanagedType.BStr)] string Criterias = "");

        /// <summary>
        /// BatchInsert is in/out, so the handler reference the caller holds may be replaced by one
        /// the COM side sets.
        /// </summary>
        [DispIdAttribute(1610809384)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowBatchInsert([In()] int ExItemId, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref ValraTro.IBatchItemHandler BatchInsert, [In()] [Optional()] int ExMatrixId, [In()] [MarshalAs(UnmanagedType.BStr)] string Criterias = "", [In()] int ExWarehouseId = 0);

        /// <summary>
        /// Takes no arguments, so whatever it reports comes from the object's own state rather than
        /// from the call.
        /// </summary>
        [DispIdAttribute(1610809385)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool BatchItemInsertChanges();

        /// <summary>
        /// CURRENCY is a 64-bit integer scaled by 10,000, so the decimal returned has at most four
        /// decimal places; a raw value of 125000 arrives as 12.5.
        /// </summary>
        [DispIdAttribute(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetSumQtyInStock([In()] int ExWarehouseId = 0, [In()] bool UseTempDictionnary = false);

        [DispIdAttribute(1610809387)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetSumItemQtyInsert([In()] int ExWarehouseId = 0, [In()] bool UseTempDictionnary = false);

        [DispIdAttribute(1610809388)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern decimal GetSumQtyInStockEveryWarehouse();

        /// <summary>
        /// Omitting ExSegmentId sends 0.
        /// </summary>
        [DispIdAttribute(1610809396)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void CommitAdjustment([In()] int ExSegmentId = 0);
    }
}
