/*
 * Declares the COM dual interface of a currency formatting object. Initialize takes a designer
 * object ID and a printing flag, and the other members return formatted values and format strings
 * per member and currency ID.
 */
using System.Runtime.InteropServices;

namespace ValraTro
{
	[TypeLibType(4304)]
	[ComImport]
	[Guid("FB439A29-E2CB-43F8-B215-9B335906E1E5")]
	public interface _CCurrencyFormat
	{
		[DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object Initialize([In][MarshalAs(UnmanagedType.BStr)] string DesignerObjectID, [In][MarshalAs(UnmanagedType.VariantBool)] bool PrintingReport);

		/// <summary>
		/// CurrencyID defaults to -1 and ShowSymbol to true here, while the format getters below
		/// default ShowSymbol to false.
		/// </summary>
		[DispId(1610809351)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFormatedValue([In][MarshalAs(UnmanagedType.BStr)] string Member, [In][MarshalAs(UnmanagedType.Struct)] object Value, [In] int CurrencyID = -1, [In][MarshalAs(UnmanagedType.VariantBool)] bool ShowSymbol = true);

		[DispId(1610809352)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFormat([In][MarshalAs(UnmanagedType.BStr)] string Member, [In] int CurrencyID, [In][MarshalAs(UnmanagedType.VariantBool)] bool ShowSymbol = false);

		[DispId(1610809353)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFormatQty([In] int CurrencyID);

		[DispId(1610809354)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFormatCurrency([In] int CurrencyID, [In][MarshalAs(UnmanagedType.VariantBool)] bool ShowSymbol = false);

		[DispId(1610809355)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFormatCurrencyTotal([In] int CurrencyID, [In][MarshalAs(UnmanagedType.VariantBool)] bool ShowSymbol = false);

		[DispId(1610809356)]
		bool IsMemberFormated([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Member);

		/// <summary>
		/// get_ and set_ share DispId 1745027072 and so form one COM property, LockedCurrencyID;
		/// the setter takes its value by reference.
		/// </summary>
		[DispId(1745027072)]
		int get_LockedCurrencyID();

		[DispId(1745027072)]
		void set_LockedCurrencyID([In][Out] ref int LockedCurrencyID);
	}
}
