/*
 * Declares the COM dual interface that returns fiscal year and previous fiscal year start and end
 * dates, fiscal period start and end dates, and two aging totals by period.
 */
using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
	[Guid("665DBD17-0BEA-4214-8B89-5F4F839FFA92")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _CDashboardHelper
	{
		[DispId(1610809344)]
		DateTime GetFiscalYearStartDate();

		[DispId(1610809345)]
		DateTime GetFiscalYearEndDate();

		[DispId(1610809346)]
		DateTime GetPreviousFiscalYearStartDate();

		[DispId(1610809347)]
		DateTime GetPreviousFiscalYearEndDate();

		[DispId(1610809348)]
		DateTime GetFiscalPeriodStartDate();

		[DispId(1610809349)]
		DateTime GetFiscalPeriodEndDate();

		/// <summary>
		/// GetCustAgingByPeriod and GetSuppAgingByPeriod each take a period number and return a COM
		/// CURRENCY value.
		/// </summary>
		[DispId(1610809350)]
		[return: MarshalAs(UnmanagedType.Currency)]
		decimal GetCustAgingByPeriod([In] int PeriodNumber);

		[DispId(1610809351)]
		[return: MarshalAs(UnmanagedType.Currency)]
		decimal GetSuppAgingByPeriod([In] int PeriodNumber);
	}
}
