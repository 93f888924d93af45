using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{

	/// <summary>
	///The interface _CARAdjustments.
	///</summary>
  [ComImport()]
  [TypeLibType(4304)]
  [Guid("3A9A5539-4BB7-447D-9FD9-0D0FE5491370")]
  public interface _CARAdjustments
  {

    // Methods:
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    bool AdjustCustBalance([In] int InCustId, [In, MarshalAs(UnmanagedType.Currency)] decimal Balance, [In, Optional] System.DateTime AdjustDate, [In, Optional] int ExTaxGroupId, [In, Optional, DefaultParameterValue(true)] bool TaxIncluded, [In, Optional] int ExProjetcId, [In, Optional] int ExSegmentIdHdr, [In, Optional] int ExSegmentIdDet, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ExchangeRate, [In, Optional, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject, [In, Out, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] ref EvmeVio.IDataValidationError DataValidationError);
  }
}
