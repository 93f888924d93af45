/*
 * Wraps a COM object that adjusts a supplier's balance. The runtime forwards AdjustSuppBalance to
 * the object created from the GUID below and returns its boolean result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("1A057647-8F02-4921-8D39-D527F85DB6F7")]
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class CAPAdjustmentsClass : _CAPAdjustments, CAPAdjustments
	{
        /// <summary>
        /// Balance crosses as OLE CURRENCY, which keeps four decimal places. ExchangeRate goes as a
        /// VARIANT. TaxIncluded is true when omitted. The COM side may set DataValidationError
        /// through the reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool AdjustSuppBalance([In] int InSuppId, [In, MarshalAs(UnmanagedType.Currency)] decimal Balance, [Optional, In] DateTime AdjustDate, [Optional, In] int ExTaxGroupId, [Optional, DefaultParameterValue(true), In] bool TaxIncluded, [Optional, In] int ExProjetcId, [Optional, In] int ExSegmentIdHdr, [Optional, In] int ExSegmentIdDet, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ExchangeRate, [Optional, In, MarshalAs(UnmanagedType.Interface)] RalleRix.CDataObject DataObject, [Out, Optional, In, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
	}
}
