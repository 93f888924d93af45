/*
 * Declares a COM interface for inserting per-item rows of warehouse, matrix association and
 * quantity, and for reading back a quantity summary. The method bodies live on the COM object.
 * Quantities cross as COM CURRENCY, so they keep four decimal places.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using VBA;

    [Guid("FC954D76-928B-4B34-9906-406E2119279F"), ComImport, TypeLibType((short) 0x10d0)]
    public interface _IBatchItemHandler
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030000)]
        void ResetItemSummary();
        /// <summary>
        /// The warehouse, matrix association and quantity come back through ref parameters, so
        /// callers pass variables that the callee may overwrite.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall)]
        bool ReadItemQtySummary([In] int InItemId, [In, Out] ref int ExWarehouseId, [Out, In] ref int ExMatrixAssociationId, [Out, In, MarshalAs(UnmanagedType.Currency)] ref decimal Qty);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
        bool BeginBatchInsert([In] int InItemId);
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
        bool InsertBatchItem([In] int InItemId, [In] int ExWarehouseId, [In] int ExMatrixAssociationId, [MarshalAs(UnmanagedType.Currency), In] decimal Qty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030004)]
        void EndBatchInsert();
        /// <summary>
        /// ErrorMessage is in/out, so the callee can hand text back alongside the bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60030005)]
        bool IsBatchInsertAvailable([MarshalAs(UnmanagedType.BStr), Out, In] ref string ErrorMessage);
    }
}
