using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The interface _CAPAdjustments.
	///</summary>
  [ComImport()]
  [TypeLibType(4304)]
  [Guid("BE5F71D4-7AA2-4261-A836-8BFD7568FD66")]
  public interface _CAPAdjustments
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    bool AdjustSuppBalance([In] int InSuppId, [In, MarshalAs(UnmanagedType.Currency)] decimal Balance, [In, Optional] System.DateTime AdjustDate, [In, Optional] int ExTaxGroupId, [In, Optional, DefaultParameterValue(true)] bool TaxIncluded, [In, Optional] int ExProjetcId, [In, Optional] int ExSegmentIdHdr, [In, Optional] int ExSegmentIdDet, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ExchangeRate, [In, Optional, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError);
  }
}
