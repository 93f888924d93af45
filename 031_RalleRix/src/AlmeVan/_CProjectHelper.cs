/*
 * Declares a dual COM interface that managed code uses to call into a COM component. Each method
 * is an InternalCall stub, so the runtime's interop layer forwards the call to the COM object and
 * marshals arguments and results both ways. Most methods take integer ids and return a decimal
 * carried as an OLE CURRENCY value. A few return other COM interfaces, a string or a SysaFen
 * recordset. The interface keeps no state of its own; whatever state exists lives in the COM
 * object behind it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    /// <summary>
    /// The Guid must match the interface id the COM component exposes. With no InterfaceType
    /// attribute the interface is treated as dual, so the declaration order below fixes each
    /// member's vtable slot. Inserting, removing or reordering members sends early-bound calls to
    /// the wrong method, whatever the DispIds say.
    /// </summary>
    [ComImport]
    [TypeLibType(4304)]
    [Guid("AC5C73C5-D2E7-4976-A78B-68AD277201BD")]
    public interface _CProjectHelper
    {
        /// <summary>
        /// With Currency marshalling the COM side returns a 64-bit integer scaled by 10,000, which
        /// the runtime turns into a decimal with at most four decimal places; every method marked
        /// this way behaves the same.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809347)]
        decimal GetProjSales([In] int InProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809348)]
        decimal GetProjPurchases([In] int InProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809349)]
        decimal GetProjHours([In] int InProjId);

        /// <summary>
        /// In the Range methods, segment and both dates are optional. A C# caller that omits
        /// InSegmentId passes 0, and an omitted date takes the DateTimeConstant value. The COM side
        /// therefore cannot tell an omitted argument from one passed explicitly with those values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809350)]
        decimal GetProjSalesRange([In] int InProjId, [Optional][In] int InSegmentId, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime StartDate, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime EndDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809351)]
        decimal GetProjPurchasesRange([In] int InProjId, [Optional][In] int InSegmentId, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime StartDate, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime EndDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809352)]
        decimal GetProjHoursRange([In] int InProjId, [Optional][In] int InSegmentId, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime StartDate, [Optional][In][DateTimeConstant(599264352000000000L)] DateTime EndDate);

        /// <summary>
        /// Unlike the Range methods above, the BudgetRange methods require the segment and both
        /// dates, so every caller must supply them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809353)]
        decimal GetProjSalesBudgetRange([In] int InProjId, [In] int InSegmentId, [In] DateTime StartDate, [In] DateTime EndDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809354)]
        decimal GetProjPurchBudgetRange([In] int InProjId, [In] int InSegmentId, [In] DateTime StartDate, [In] DateTime EndDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809355)]
        decimal GetProjHoursBudgetRange([In] int InProjId, [In] int InSegmentId, [In] DateTime StartDate, [In] DateTime EndDate);

        /// <summary>
        /// Argument order differs from GetProjectActivitySales and GetProjectActivityPurchases:
        /// here the GL account comes first and the project third. All four are plain ints, so a
        /// swapped argument still compiles and only shows up as a wrong amount.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809357)]
        decimal GetProjectActivityActualAmount([In] int InGLAcctId, [In] int InAcctTypeId, [In] int InProjId, [In] int InActivityID);

        /// <summary>
        /// The returned interface pointer is wrapped in a runtime callable wrapper; a null pointer
        /// from the COM side arrives as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809358)]
        CProjDemInfo GetProjectCustActivityLastDemand([In] int InProjId, [In] int ExCustId, [In] int InActivityID);

        /// <summary>
        /// For a BStr return, the runtime copies the COM string into a managed string and frees the
        /// BSTR, so the caller holds nothing on the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(1610809359)]
        string GetActivityDescription([In] int ActivityId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809360)]
        CCustSaleInfo GetProjectLastSaleInfo([In] int ExCustId, [In] int InProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809361)]
        decimal GetProjectCustHoldbackBalance([In] int InCustId, [In] int InProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809362)]
        CCustPmtInfo GetProjectLastPaymentInfo([In] int ExCustId, [In] int InProjId);

        /// <summary>
        /// Criterias is an in/out BSTR: the COM side may rewrite it, and the new text is copied
        /// back into the caller's variable. An omitted argument starts as an empty string because
        /// of DefaultParameterValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809363)]
        decimal GetProjectActivityCurrentEarnings([In] int ExGLAcctId, [In] int InProjId, [In] int ExActivityId, [Optional][In][Out][MarshalAs(UnmanagedType.BStr)][DefaultParameterValue("")] ref string Criterias);

        /// <summary>
        /// The recordset comes from SysaFen and stays open on the COM side until the caller
        /// releases it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809364)]
        SysaFen.CRecordset GetProjectCustomerInvoices([In] int InCustId, [In] int InProjId);

        /// <summary>
        /// Same argument order as GetProjectActivityPurchases below: project, activity, then GL
        /// account.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809365)]
        decimal GetProjectActivitySales([In] int InProjId, [In] int InActivityID, [In] int InGLAcctId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809366)]
        decimal GetProjectActivityPurchases([In] int InProjId, [In] int InActivityID, [In] int InGLAcctId);

        /// <summary>
        /// The trailing defaults are ordinary C# optional values, so omitting the last three passes
        /// currency 0, IsCurrencyFilter true and an empty criteria string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809367)]
        decimal GetTotalEarningsOfInvoiceType([In] int InvoiceId, [In] DateTime DateFrom, [In] DateTime DateTo, [In] int CurrencyId = 0, [In] bool IsCurrencyFilter = true, [In][MarshalAs(UnmanagedType.BStr)] string InvoiceCriterias = "");

        /// <summary>
        /// Criterias is optional and by reference but has no default value. When it is omitted, the
        /// compiler supplies a temporary argument, and any text the COM side writes back is lost.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809368)]
        decimal GetProjectTotalRetaining([In] DateTime DateFiscYearStart, [Optional][In][Out][MarshalAs(UnmanagedType.BStr)] ref string Criterias);

        /// <summary>
        /// The bool is marshalled as a VARIANT_BOOL, the default for COM interface methods, and any
        /// nonzero value arrives as true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        bool IsProjectActivityHasTransaction([In] int InProjId, [In] int InActivityID);
    }
}
