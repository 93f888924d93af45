namespace AlmeVan { 
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Implementation class for the interface 'AlmeVan.CInventoryQueries'
    /// </summary>
    /// <remarks>
    /// Attribute ClassInterfaceAttribute is used to set the class interface type to None. If the attribute value is set to AutoDispatch or AutoDual, then the class interface automatically exposes all public methods and properties to automation.  The problem with this is that any change to the public interface of the .NET object will destory the COM interface.
    /// </remarks>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("F2F853F9-9A1F-4911-AF40-07D76B2A1507")]
    public class CInventoryQueriesClass : AlmeVan._CInventoryQueries, AlmeVan.CInventoryQueries {
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809346)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyOnHand([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="SelectListFields">In Param</param>
        /// <param name="SortResult">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809347)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyReserved([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SelectListFields = "", [System.Runtime.InteropServices.InAttribute()] bool SortResult = true, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="ExSuppId">In, Out Param</param>
        /// <param name="ShowOnlyOutstandingItems">In Param</param>
        /// <param name="ShowOutstandingItems">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809348)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyToRec([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] ref int ExSuppId, [System.Runtime.InteropServices.InAttribute()] bool ShowOnlyOutstandingItems = false, [System.Runtime.InteropServices.InAttribute()] bool ShowOutstandingItems = false, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);

        /// <param name="InItemId">In Param</param>
        /// <param name="InWarehouseId">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809349)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyToRecNotCompleted([System.Runtime.InteropServices.InAttribute()] int InItemId, [System.Runtime.InteropServices.InAttribute()] int InWarehouseId = 0, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809350)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemTrxDetail([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809351)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemPurchasedAmounts([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="ExSuppId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809352)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemPurchasedUnits([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExSuppId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="AdditionalCriterias">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809353)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemSoldUnits([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="AdditionalCriterias">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809354)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemSoldAmounts([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="InItemId">In Param</param>
        /// <param name="EndDate">In Param</param>
        /// <param name="ExCurrencyId">In Param</param>
        /// <param name="InProjIds">In Param</param>
        /// <param name="LastPurcPriceOnly">In Param</param>
        /// <param name="QueryLimitSource">In Param</param>
        /// <param name="QueryLimitExSrcKeyVal">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809355)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemLastCost([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime EndDate, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExCurrencyId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InProjIds, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool LastPurcPriceOnly, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string QueryLimitSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int QueryLimitExSrcKeyVal, [System.Runtime.InteropServices.InAttribute()] int ExWarehouseId = 0);
        
        /// <param name="InItemId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809356)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemLastPurc([System.Runtime.InteropServices.InAttribute()] int InItemId);
        
        /// <param name="InItemId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809357)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemLastSale([System.Runtime.InteropServices.InAttribute()] int InItemId);

        /// <param name="InItemId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809358)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemTotalTrx([System.Runtime.InteropServices.InAttribute()] int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo);
        
        /// <param name="InItemId">In Param</param>
        /// <param name="InWharehouseId">In Param</param>
        /// <param name="MatrixAssociationId">In Param</param>
        /// <param name="InInvoiIdToIgnore">In Param</param>
        /// <param name="InvoiType">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809359)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemSumInvoiced([System.Runtime.InteropServices.InAttribute()] int InItemId, [System.Runtime.InteropServices.InAttribute()] int InWharehouseId = 0, [System.Runtime.InteropServices.InAttribute()] int MatrixAssociationId = 0, [System.Runtime.InteropServices.InAttribute()] int InInvoiIdToIgnore = 0, [System.Runtime.InteropServices.InAttribute()] SyraLia.InvoiceTypeEnum InvoiType = SyraLia.InvoiceTypeEnum.itOrder);

        /// <param name="InItemId">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="QueryLimitSource">In Param</param>
        /// <param name="QueryLimitExSrcKeyVal">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809360)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemAvgCost([System.Runtime.InteropServices.InAttribute()] int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string QueryLimitSource, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] int QueryLimitExSrcKeyVal, [System.Runtime.InteropServices.InAttribute()] int ExWarehouseId = 0);
        
        /// <param name="InItemId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="InProjIds">In, Out Param</param>
        /// <param name="AdditionalCriterias">In, Out Param</param>
        /// <param name="MatrixAssociationId">In, Out Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809361)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyStockProj([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string InProjIds, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] ref int MatrixAssociationId);
        
        /// <param name="InItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="UseItemKitValue">In Param</param>
        /// <param name="IsKit">In Param</param>
        /// <param name="AdditionalCriterias">In Param</param>
        /// <param name="MatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809362)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQtyStock([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool UseItemKitValue, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool IsKit, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] int MatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="AdditionalCriterias">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809363)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemConsumedUnits([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="DateFrom">In Param</param>
        /// <param name="DateTo">In Param</param>
        /// <param name="AdditionalCriterias">In Param</param>
        /// <param name="ExMatrixAssociationId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809364)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemAssembledUnits([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((int)(0)))] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateFrom, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime DateTo, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string AdditionalCriterias, [System.Runtime.InteropServices.InAttribute()] int ExMatrixAssociationId = 0);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ToDate">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809367)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemLastInventoryTransactionId([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime ToDate);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="ToDate">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809368)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemLastInventoryTrxId([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] System.DateTime ToDate, [System.Runtime.InteropServices.InAttribute()] int ExWarehouseId);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="DateLimit">In Param</param>
        /// <param name="TypeLimit">In Param</param>
        /// <param name="SeqLimit">In Param</param>
        /// <param name="TrxIdLimit">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809369)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQuantityOnHandBySegmentProject([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] System.DateTime DateLimit, [System.Runtime.InteropServices.InAttribute()] int TypeLimit, [System.Runtime.InteropServices.InAttribute()] int SeqLimit, [System.Runtime.InteropServices.InAttribute()] int TrxIdLimit);
        
        /// <param name="ExItemId">In Param</param>
        /// <param name="DateLimit">In Param</param>
        /// <param name="TypeLimit">In Param</param>
        /// <param name="SeqLimit">In Param</param>
        /// <param name="TrxIdLimit">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809370)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenQuantityOnHandBySegment([System.Runtime.InteropServices.InAttribute()] int ExItemId, [System.Runtime.InteropServices.InAttribute()] System.DateTime DateLimit, [System.Runtime.InteropServices.InAttribute()] int TypeLimit, [System.Runtime.InteropServices.InAttribute()] int SeqLimit, [System.Runtime.InteropServices.InAttribute()] int TrxIdLimit);
        
        /// <param name="InItemId">In, Out Param</param>
        /// <param name="ItemQuantity">In Param</param>
        /// <param name="ItemType">In Param</param>
        /// <param name="EndDate">In Param</param>
        /// <param name="UseFIFOMethod">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809372)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern VBA.Collection OpenItemFLCost([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int InItemId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] [System.Runtime.CompilerServices.DecimalConstantAttribute(((byte)(0)), ((byte)(0)), ((uint)(0)), ((uint)(0)), ((uint)(1)))] decimal ItemQuantity, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(((short)(0)))] short ItemType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime EndDate, [System.Runtime.InteropServices.InAttribute()] bool UseFIFOMethod = true, [System.Runtime.InteropServices.InAttribute()] int ExWarehouseId = 0);
        
        /// <param name="InItemId">In Param</param>
        /// <param name="ExWarehouseId">In Param</param>
        /// <param name="StartDate">In Param</param>
        /// <param name="EndDate">In Param</param>
        /// <param name="LimitRemainQuantity">In Param</param>
        /// <param name="LimitExSrcKeyVal">In Param</param>
        /// <param name="LimitType">In Param</param>
        /// <param name="LimitSeqNo">In Param</param>
        /// <param name="InProjectIds">In Param</param>
        /// <param name="UseInventoryAtSessionDate">In Param</param>
        [System.Runtime.InteropServices.DispIdAttribute(((int)(1610809373)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern SysaFen.CRecordset OpenItemNextCost([System.Runtime.InteropServices.InAttribute()] int InItemId, [System.Runtime.InteropServices.InAttribute()] int ExWarehouseId, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime StartDate, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.CompilerServices.DateTimeConstantAttribute(599264352000000000)] System.DateTime EndDate, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal LimitRemainQuantity = 0.0000M, [System.Runtime.InteropServices.InAttribute()] int LimitExSrcKeyVal = 0, [System.Runtime.InteropServices.InAttribute()] int LimitType = 0, [System.Runtime.InteropServices.InAttribute()] int LimitSeqNo = 0, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InProjectIds = "", [System.Runtime.InteropServices.InAttribute()] bool UseInventoryAtSessionDate = true);
    }
}
