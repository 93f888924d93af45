/*
 * Declares a COM interface through which managed code calls a COM object; the runtime routes each
 * call through the interface and converts arguments and results between .NET and COM types. Most
 * methods take integer keys for a customer, invoice, payment, project or term and return a decimal
 * marshalled as COM currency, a boolean, a date, an integer or an interface object. Several
 * methods also hand results back through ref parameters, so callers read those variables after the
 * call. Nothing is stored on the managed side; every value comes from the COM object behind the
 * interface.
 */
namespace AlmeVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using SyraLia;

    /// <summary>
    /// ComImport makes the runtime treat this as the COM interface named by the Guid, so the Guid
    /// must match one the COM object exposes or the cast to this interface fails. Early-bound calls
    /// reach methods by declaration order, so members must not be reordered, inserted or removed.
    /// </summary>
    [ComImport, Guid("F18C8EBA-7FB6-4FCF-B7DB-271585DBB7C0"), TypeLibType((short)0x10d0)]
    public interface _CCustomerHelper
    {
        /// <summary>
        /// Currency marshalling carries the decimal as a 64-bit integer scaled by 10,000, so only
        /// four decimal places cross the boundary; this holds for every Currency return and
        /// parameter below. DispId values serve late-bound IDispatch callers.
        /// </summary>
        [DispId(0x60020005)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustCreditLimit([In] int InCustId);
        /// <summary>
        /// An omitted DateTo takes the DateTimeConstant value, and ExSegmentId defaults to 0; these
        /// defaults are compiled into each caller, so changing them here affects callers only once
        /// they are rebuilt.
        /// </summary>
        [DispId(0x60020006)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustBalance([In] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// Same shape as GetCustBalance with a required ExProjId placed before the optional date
        /// and segment.
        /// </summary>
        [DispId(0x60020007)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustBalanceProj([In] int InCustId, [In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        [DispId(0x60020008)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustHoldbackBalanceProj([In] int InCustId, [In] int ExProjId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        [DispId(0x60020009)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustDepositBalance([In] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        [DispId(0x6002000a)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustOpenCredits([In] int InCustId);
        /// <summary>
        /// Returns an interface object, not copied data; here ExProjId is optional with default 0,
        /// while GetLastSaleInfoProj below requires it.
        /// </summary>
        [DispId(0x6002000b)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCustSaleInfo GetLastSaleInfo([In] int InCustId, [In] int ExProjId = 0);
        [DispId(0x6002000c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCustSaleInfo GetLastSaleInfoProj([In] int InCustId, [In] int ExProjId);
        [DispId(0x6002000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCustPmtInfo GetLastPmtInfo([In] int InCustId, [In] int ExProjId = 0);
        [DispId(0x6002000e)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CCustPmtInfo GetLastPmtInfoProj([In] int InCustId, [In] int ExProjId);
        /// <summary>
        /// AmountApplied is In/Out and Optional: the COM object can write into the caller's
        /// variable, and callers wanting only the boolean may leave it out.
        /// </summary>
        [DispId(0x6002000f)]
        bool PaymentIsApplied([In] int InPmtId, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal AmountApplied);
        /// <summary>
        /// PONum crosses as a BSTR; InInvoiID defaults to 0 when omitted.
        /// </summary>
        [DispId(0x60020010)]
        bool PONumExists([In, MarshalAs(UnmanagedType.BStr)] string PONum, [In] int InCustId, [In] int InInvoiID = 0);
        [DispId(0x60020011)]
        bool InvoiceHasPayments([In] int InInvoiID);
        [DispId(0x60020012)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal InvoicePaidAmnt([In] int InInvoiID);
        [DispId(0x60020013)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal InvoicePaidAmntWithHoldback([In] int InInvoiID);
        [DispId(0x60020014)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal PaymentUnappliedAmount([In] int InPmtId);
        [DispId(0x60020015)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal InvoiceBalanceAtDate([In] int InInvoiID, [In] DateTime EndDate);
        /// <summary>
        /// Takes the same parameter list as InvoiceHasDepositedPayments further down, with
        /// InCurrencyId defaulting to 0 in both.
        /// </summary>
        [DispId(0x60020016)]
        bool TransactionPaymentIsDeposited([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int RecExSrcKeyVal, [In] bool CieIsForeignCurrencyUsed, [In] int UndepositedGLAcctId, [In] int GLAccountParam, [In] int InCurrencyId = 0);
        [DispId(0x60020017)]
        int GetCustByTansactionId([In, MarshalAs(UnmanagedType.BStr)] string TransactionId, [In] InvoiceTypeEnum TransactionType);
        [DispId(0x60020018)]
        bool InvoiceHasDepositedPayments([In, MarshalAs(UnmanagedType.BStr)] string Source, [In] int RecExSrcKeyVal, [In] bool CieIsForeignCurrencyUsed, [In] int UndepositedGLAcctId, [In] int GLAccountParam, [In] int InCurrencyId = 0);
        /// <summary>
        /// OpenOrdersBalance receives a value written back by the COM object alongside the boolean
        /// result.
        /// </summary>
        [DispId(0x6002001a)]
        bool CustHasOpenOrders([In] int InCustId, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal OpenOrdersBalance);
        [DispId(0x6002001b)]
        bool CustHasOpenQuotes([In] int InCustId);
        /// <summary>
        /// Works only from the values passed in, with no record key; TotAmnt is sent as Currency
        /// and DiscPercent as a single-precision float, so fractional inputs lose precision before
        /// the COM side sees them.
        /// </summary>
        [DispId(0x6002001c)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal InvoiceAvailableDiscount([In] DateTime invoiDate, [In] DateTime DueDate, [In] DateTime DiscountDate, [In, MarshalAs(UnmanagedType.Currency)] decimal TotAmnt, [In] float DiscPercent, [In] int DiscDelay, [In] TermTypeEnum TermMode, [In] int DueNxtMonth);
        /// <summary>
        /// Both dates are optional with the same constant default, so a caller can give DateFrom
        /// alone, but giving DateTo requires a DateFrom too.
        /// </summary>
        [DispId(0x6002001d)]
        int GetAveragePaymentDelay([In] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateFrom, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo);
        /// <summary>
        /// Returns nothing directly; results come back only through MaxAmount and MaxDate, which
        /// are In/Out, so callers must pass assigned variables.
        /// </summary>
        [DispId(0x6002001e)]
        void GetMaximumHistoricBalance([In] int InCustId, [In, Out, MarshalAs(UnmanagedType.Currency)] ref decimal MaxAmount, [In, Out] ref DateTime MaxDate);
        /// <summary>
        /// OldestInvDayNb is a required ref while OldestInvId is optional, and SessionDate is
        /// passed by value between them.
        /// </summary>
        [DispId(0x6002001f)]
        void GetOldestUnpaidInvoice([In] int InCustId, [In, Out] ref int OldestInvDayNb, [In] DateTime SessionDate, [In, Out, Optional] ref int OldestInvId);
        [DispId(0x60020020)]
        void GetOldestUnpaidInvoiceUsingTermType([In] int InCustId, [In, Out] ref int OldestInvDayNb, [In] DateTime SessionDate, [In, Out, Optional] ref int OldestInvId);
        [DispId(0x60020021)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal ReceivedAmount([In] int InInvoiID, [In] DateTime DateTo);
        /// <summary>
        /// justificationPayCal is an In/Out BSTR the COM object can replace; the trailing string
        /// InvoiID is separate from the integer InInvoiID.
        /// </summary>
        [DispId(0x60020022)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAdminChargeStandard([In] DateTime DateTo, [In] int InInvoiID, [In] DateTime lastAdminChargeDate, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);
        [DispId(0x60020023)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetFirstExpectedAmountCalendar([In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId);
        [DispId(0x60020024)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetExpectedAmountCalendar([In] DateTime DateTo, [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId);
        /// <summary>
        /// The Calendar and Periodic charge methods share the same trailing optional ref outputs
        /// and string id, so callers can collect expected, received and due totals from either.
        /// </summary>
        [DispId(0x60020025)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAdminChargeCalendar([In] DateTime DateTo, [In] int InInvoiID, [In] DateTime invoiDate, [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId, [In] DateTime lastAdminChargeDate, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalExpectedAmnt, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalReceivedAmnt, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);
        [DispId(0x60020026)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetFirstExpectedAmountPeriodic([In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId);
        /// <summary>
        /// Unlike GetExpectedAmountCalendar, this variant also takes the invoice date.
        /// </summary>
        [DispId(0x60020027)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetExpectedAmountPeriodic([In] DateTime DateTo, [In] DateTime invoiDate, [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId);
        [DispId(0x60020028)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetAdminChargePeriodic([In] DateTime DateTo, [In] int InInvoiID, [In] DateTime invoiDate, [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, [In] int ExTermId, [In] DateTime lastAdminChargeDate, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalExpectedAmnt, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalReceivedAmnt, [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);
        [DispId(0x6002002a)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal ExpectedAmount([In] int InInvoiID, [In] DateTime DateTo);
        [DispId(0x6002002b)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ExpectedPONum([In] int InInvoiID);
        [DispId(0x6002002c)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal CalculateFirstPayment([In] int InInvoiID);
        [DispId(0x6002002d)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal ExpectedCustomerAmount([In] int InCustId, [In] DateTime EndDate);
        [DispId(0x6002002e)]
        DateTime FindLastDueDate([In] int InInvoiID, [In] DateTime ReferenceDate);
        [DispId(0x60020031)]
        int GetInvoiceTemplate([In] InvoiceTypeEnum InvoiceType);
        [DispId(0x60020032)]
        int GetDefaultTerm();
        /// <summary>
        /// UnmanagedType.Struct returns a VARIANT as object, so callers must check its runtime type
        /// before casting; an empty VARIANT arrives as null.
        /// </summary>
        [DispId(0x60020033)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPmtMethGLAcctId([In] int ExPmtMethId);
        [DispId(0x60020034)]
        int GetFirstPmtMeth();
        /// <summary>
        /// Returns a DateTime converted from the COM date the object gives back.
        /// </summary>
        [DispId(0x60020035)]
        DateTime GetOldestUnpaidInvoiDate([In] int InCustId, [In] DateTime DateTo);
        [DispId(0x60020036)]
        int GetAverageCustomerBalanceDue([In] int InCustId, [In] DateTime SessionDate, [In] DateTime DateFrom, [In] DateTime DateTo);
        [DispId(0x60020037)]
        int GetDefaultPaymentMethod([In, MarshalAs(UnmanagedType.BStr)] string ParamName);
        /// <summary>
        /// Same parameters and defaults as GetCustBalance.
        /// </summary>
        [DispId(0x60020038)]
        [return: MarshalAs(UnmanagedType.Currency)]
        decimal GetCustHoldbackBalance([In] int InCustId, [In, Optional, DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);
        /// <summary>
        /// Takes only the invoice key, like InvoiceHasPayments.
        /// </summary>
        [DispId(0x60020039)]
        bool InvoiceHoldbackHasPayments([In] int InInvoiID);
    }
}
