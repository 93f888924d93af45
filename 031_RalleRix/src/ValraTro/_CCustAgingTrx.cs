/*
 * Declares the COM dual interface for writing aging transactions. It has begin and complete calls,
 * entry insertion from separate fields or from a CCustAgingEntry, and deletion by detail type and
 * source ID.
 */
using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[TypeLibType(4304)]
	[ComImport]
	[Guid("F87C44B2-FFE4-423F-8566-032A46FDFC81")]
	public interface _CCustAgingTrx
	{
		[DispId(1610809344)]
		void BeginNewTransaction();

		[DispId(1610809345)]
		void CompleteTransaction();

		/// <summary>
		/// The last five parameters are optional, with declared defaults of -1, a short 1 sent as a
		/// VARIANT, 0, false and 0; ExProjId is by reference and the amounts cross as COM CURRENCY.
		/// </summary>
		[DispId(1610809346)]
		void InsertEntry([In] int ExCustId, [In] int DetType, [In] DateTime DetDate, [In][MarshalAs(UnmanagedType.Currency)] decimal DetAmnt, [In][MarshalAs(UnmanagedType.Currency)] decimal TaxAmnt, [In][MarshalAs(UnmanagedType.Currency)] decimal TotAmnt, [In][MarshalAs(UnmanagedType.Currency)] decimal RecAmnt, [In][MarshalAs(UnmanagedType.Currency)] decimal Balance, [In] int ExSrcId, [In][MarshalAs(UnmanagedType.BStr)] string DocNo, [In] DateTime DocOrderDate, [In] int DocOrderId, [In] int DocType, [In][Optional][DefaultParameterValue(-1)] int ExCurrencyId, [In][Optional][DefaultParameterValue((short)1)][MarshalAs(UnmanagedType.Struct)] object ExchangeRate, [In][Optional][DefaultParameterValue(0)] int ExSegmentId, [In][Optional][MarshalAs(UnmanagedType.VariantBool)][DefaultParameterValue(false)] bool PaymentCreditApplication, [In][Out][Optional][DefaultParameterValue(0)] ref int ExProjId);

		[DispId(1610809347)]
		void InsertEntryEx([In][Out][MarshalAs(UnmanagedType.Interface)] ref CCustAgingEntry Entry);

		[DispId(1610809348)]
		void DeleteTransaction([In] int DetType, [In] int ExSrcId);
	}
}
