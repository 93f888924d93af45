/*
 * Declares the COM dual interface for currency information: currency lookups by customer ID, GL
 * account and currency, exchange-rate setup and revaluation, and company-level currency flags.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[TypeLibType(4304)]
	[ComImport]
	[Guid("B180833E-F1AB-4DF3-A4BE-5419E6A949F3")]
	public interface _CCurrencyInfo
	{
		/// <summary>
		/// Each get_ method with a parameter is an indexed COM property getter; lngInCustId is
		/// passed by reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1745027078)]
		int get_CustCurrencyId([In][Out] ref int lngInCustId);

		[DispId(1745027073)]
		int get_CurrencyToUse([In][Out] ref int lngGLAcct);

		[DispId(1745027072)]
		int get_CurrencyUndepositedGLAcctId([In] int InCurrencyId);

		[DispId(1610809357)]
		void ConfigureExchangeRates([In] DateTime DateTo, [In][MarshalAs(UnmanagedType.Interface)] IExchangeRates ExchangeRatesObject, [In][MarshalAs(UnmanagedType.VariantBool)] bool ForceReevaluation = false);

		/// <summary>
		/// Value and the result cross as COM CURRENCY, while OldExchangeRate is a VARIANT whose
		/// type the caller chooses.
		/// </summary>
		[DispId(1610809358)]
		[return: MarshalAs(UnmanagedType.Currency)]
		decimal EvaluateValueWithExchangeRate([In][MarshalAs(UnmanagedType.Struct)] object OldExchangeRate, [In] int ExCurrencyId, [In][MarshalAs(UnmanagedType.Currency)] decimal Value, [In][MarshalAs(UnmanagedType.Interface)] IExchangeRates ExchangeRatesObject);

		[DispId(1610809359)]
		void RefreshInfo();

		[DispId(1610809360)]
		[return: MarshalAs(UnmanagedType.VariantBool)]
		bool CieIsForeignCurrencyPayrollUsed();
	    bool CieIsForeignCurrencyUsed { get; }
	    int CieHomeCurrencyId { get; }
	}
}
