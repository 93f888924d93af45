/*
 * Declares the COM dual interface through which .NET code calls a currency collection object. It
 * covers lookup and removal by index or key, enumeration, number formatting and parsing, and
 * exchange-rate lookup, plus queries that return GL account lists as strings. The member order
 * here fixes the vtable slots. Each DispId must stay as declared for late-bound callers.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	/// <summary>
	/// TypeLibType 4304 combines the dispatchable, dual, non-extensible and hidden flags;
	/// inheriting IEnumerable lets foreach run over the collection through the GetEnumerator below.
	/// </summary>
	[TypeLibType(4304)]
	[ComImport]
	[Guid("9580C107-784A-4F6E-B853-39CC652ADF82")]
	public interface _CCurrencies : IEnumerable
	{
		/// <summary>
		/// vntIndexKey crosses as a VARIANT, so the caller chooses its type; Remove takes the same
		/// VARIANT by reference.
		/// </summary>
		[DispId(1610809346)]
		bool Exists([In][MarshalAs(UnmanagedType.Struct)] object vntIndexKey);

		[DispId(1610809347)]
		void Remove([In][Out][MarshalAs(UnmanagedType.Struct)] ref object vntIndexKey);

		/// <summary>
		/// DispId -4 is the standard new-enum member and TypeLibFunc 64 hides it; the custom
		/// marshaler wraps the returned COM enumerator as an IEnumerator so .NET iteration works.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[TypeLibFunc(64)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		IEnumerator GetEnumerator();

		/// <summary>
		/// CurrencySymbol is an optional by-reference VARIANT_BOOL defaulting to true, so the
		/// callee can write back to it; AppendCurrencyCode defaults to false and VariableDecimals
		/// to true.
		/// </summary>
		[DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatWorldCurrency([In][MarshalAs(UnmanagedType.Struct)] object Number, [In] int CurrencyCode, [In][Out][Optional][MarshalAs(UnmanagedType.VariantBool)][DefaultParameterValue(true)] ref bool CurrencySymbol, [In] bool AppendCurrencyCode = false, [In] bool VariableDecimals = true);

		[DispId(1610809352)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string SystemFormatCurrency([In][Out][MarshalAs(UnmanagedType.Struct)] ref object Number);

		[DispId(1610809353)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetLastCurrencyRate([In] int InCurrencyId, [In][Optional][MarshalAs(UnmanagedType.Struct)] object TrxDate);

		[DispId(1610809355)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAllARAPGLAccountUsed([In][MarshalAs(UnmanagedType.VariantBool)] bool IncludeARAccounts = true, [In][MarshalAs(UnmanagedType.VariantBool)] bool IncludeAPAccounts = true, [In][MarshalAs(UnmanagedType.VariantBool)] bool IncludeHoldback = false);

		[DispId(1610809356)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAllUndepositGLAccountUsed();

		[DispId(1610809357)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAllDeferredRevenuGLAccountUsed();

		[DispId(1610809358)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAllTimeBillingGLAccountUsed();

		[DispId(1610809359)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetCurrenciesLegend([In][MarshalAs(UnmanagedType.Interface)] VBA.Collection ExchangeRates);

		/// <summary>
		/// The result crosses as a COM CURRENCY, a fixed-point value with four decimal places, and
		/// both arguments are passed by reference.
		/// </summary>
		[DispId(1610809360)]
		[return: MarshalAs(UnmanagedType.Currency)]
		decimal ConvertToSystemFormat([In][Out][MarshalAs(UnmanagedType.BStr)] ref string strNumber, [In][Out] ref int CurrencyCode);

		[DispId(1610809361)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string StripGLAcctFromList([In][MarshalAs(UnmanagedType.BStr)] string GLAccountsList, [In][MarshalAs(UnmanagedType.BStr)] string GLAcctToStrip);

		[DispId(1610809362)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetTransactionLegend([In] int SeqNo);

		[DispId(1610809363)]
		AccountCurrencyValidationResultEnum ValidateGLCurrencyAccount([In] int lngGLAccountId, [In] int lngEntityCurrencyId);

		[DispId(1610809364)]
		void FillCurrency([In][Out][MarshalAs(UnmanagedType.IDispatch)] ref object cboCurrency);

		[DispId(1610809365)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatWorldCurrencyCustom([In][MarshalAs(UnmanagedType.Struct)] object Number, [In] int CurrencyCode, [In][MarshalAs(UnmanagedType.VariantBool)] bool VariableDecimals = true);
	}
}
