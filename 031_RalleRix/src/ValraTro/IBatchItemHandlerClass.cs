/*
 * Declares a COM-imported class whose methods have no managed bodies: the runtime forwards each
 * call to the registered COM object, and the DispId on each method selects the member it reaches.
 * Item, warehouse and matrix-association ids cross as 32-bit integers. Quantities cross as
 * Currency, so a decimal outside that format's range fails during marshaling.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{


  /// <summary>
  ///The CoClass IBatchItemHandlerClass.
  ///</summary>
  [ComImport()]
  [Guid("5673DBDE-8AAC-4D7A-9B10-5CCE75B54BB5")]
  [ClassInterface(ClassInterfaceType.None)]
  public class IBatchItemHandlerClass : ValraTro._IBatchItemHandler, ValraTro.IBatchItemHandler
  {

    
    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809344)]
    public virtual extern void ResetItemSummary();

    /// <summary>
    /// The three ref arguments are marshaled in and back out, so on return the caller holds
    /// whatever values the COM side wrote into them.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809345)]
    public virtual extern bool ReadItemQtySummary([In] int InItemId, [In, Out] ref int ExWarehouseId, [In, Out] ref int ExMatrixAssociationId, [In, Out, MarshalAs(UnmanagedType.Currency)] ref decimal Qty);

    /// <summary>
    /// Begin, insert and end are separate calls, and nothing in these declarations makes callers
    /// use them in that order.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809346)]
    public virtual extern bool BeginBatchInsert([In] int InItemId);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    public virtual extern bool InsertBatchItem([In] int InItemId, [In] int ExWarehouseId, [In] int ExMatrixAssociationId, [In, MarshalAs(UnmanagedType.Currency)] decimal Qty);

    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    public virtual extern void EndBatchInsert();

    /// <summary>
    /// ErrorMessage is a BSTR passed both ways, so any text the COM side writes replaces the
    /// caller's string on return.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809349)]
    public virtual extern bool IsBatchInsertAvailable([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ErrorMessage);
  }
}
