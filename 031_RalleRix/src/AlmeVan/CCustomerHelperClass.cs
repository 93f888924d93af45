/*
 * Declares a runtime-callable wrapper for a COM coclass that answers customer accounting queries:
 * balances, payment and invoice amounts, discounts, admin charges and default settings. Every
 * method is extern with InternalCall, so no .NET logic runs and the runtime forwards each call to
 * the COM object through its interface. Money crosses as COM CURRENCY, strings as BSTR, result
 * objects as interface pointers, and several methods also return values through ref parameters
 * that overwrite the caller's variables. ClassInterfaceType.None suppresses a generated class
 * interface, and FCanCreate marks the coclass creatable. The .NET side holds no state between
 * calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("ACE32A91-CB84-43C8-8148-68FDE47BDC25")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CCustomerHelperClass : _CCustomerHelper, CCustomerHelper
    {
        

        /// <summary>
        /// Each member follows one pattern: the DispId is the identifier a late-bound IDispatch
        /// caller would use, and Currency return marshaling converts COM CURRENCY, a 64-bit integer
        /// scaled by 10,000, to decimal. Results therefore carry at most four decimal places, and
        /// values outside that integer's range cannot cross.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustCreditLimit(
            [In] int InCustId);

        /// <summary>
        /// DateTo and ExSegmentId are optional. An omitted DateTo is replaced by the DateTime that
        /// the tick constant in DateTimeConstantAttribute encodes, and an omitted ExSegmentId goes
        /// across as 0. The same default pair recurs on several balance methods below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustBalance(
            [In] int InCustId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo, 
            [In] int ExSegmentId = 0);

        /// <summary>
        /// ExProjId is a required second argument placed before the optional DateTo and ExSegmentId
        /// pair, so positional callers must supply it before any date.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustBalanceProj(
            [In] int InCustId, 
            [In] int ExProjId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo, 
            [In] int ExSegmentId = 0);

        /// <summary>
        /// The signature matches GetCustBalanceProj, so one argument set can feed both calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustHoldbackBalanceProj(
            [In] int InCustId, 
            [In] int ExProjId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo, 
            [In] int ExSegmentId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustDepositBalance(
            [In] int InCustId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo, 
            [In] int ExSegmentId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustOpenCredits(
            [In] int InCustId);

        /// <summary>
        /// The CCustSaleInfo result comes back as an interface pointer that the runtime wraps for
        /// .NET use. Here ExProjId defaults to 0, while GetLastSaleInfoProj requires it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public 
        virtual extern CCustSaleInfo GetLastSaleInfo(
            [In] int InCustId, 
            [In] int ExProjId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public 
        virtual extern CCustSaleInfo GetLastSaleInfoProj(
            [In] int InCustId, 
            [In] int ExProjId);

        /// <summary>
        /// Mirrors GetLastSaleInfo for CCustPmtInfo, with the same optional ExProjId.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public 
        virtual extern CCustPmtInfo GetLastPmtInfo(
            [In] int InCustId, 
            [In] int ExProjId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public 
        virtual extern CCustPmtInfo GetLastPmtInfoProj(
            [In] int InCustId, 
            [In] int ExProjId);

        /// <summary>
        /// AmountApplied is in/out. The caller's decimal is sent as CURRENCY, and whatever the COM
        /// method writes back replaces it, so pass a variable and read it only after the call
        /// returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        public 
        virtual extern bool PaymentIsApplied(
            [In] int InPmtId, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal AmountApplied);

        /// <summary>
        /// PONum crosses as a BSTR. When InInvoiID is omitted it is sent as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809360)]
        public 
        virtual extern bool PONumExists(
            [In, MarshalAs(UnmanagedType.BStr)] string PONum, 
            [In] int InCustId, 
            [In] int InInvoiID = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        public 
        virtual extern bool InvoiceHasPayments(
            [In] int InInvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal InvoicePaidAmnt(
            [In] int InInvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal InvoicePaidAmntWithHoldback(
            [In] int InInvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809364)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal PaymentUnappliedAmount(
            [In] int InPmtId);

        /// <summary>
        /// Unlike the balance methods, EndDate has no default. DateTime parameters cross as COM
        /// DATE values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal InvoiceBalanceAtDate(
            [In] int InInvoiID, 
            [In] DateTime EndDate);

        /// <summary>
        /// Only InCurrencyId defaults, to 0. InvoiceHasDepositedPayments below takes an identical
        /// parameter list, so a call site can switch between the two without reshaping its
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        public 
        virtual extern bool TransactionPaymentIsDeposited(
            [In, MarshalAs(UnmanagedType.BStr)] string Source, 
            [In] int RecExSrcKeyVal, 
            [In] bool CieIsForeignCurrencyUsed, 
            [In] int UndepositedGLAcctId, 
            [In] int GLAccountParam, 
            [In] int InCurrencyId = 0);

        /// <summary>
        /// TransactionId is sent as a BSTR together with the transaction-type enum from
        /// SyraLia.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        public 
        virtual extern int GetCustByTansactionId(
            [In, MarshalAs(UnmanagedType.BStr)] string TransactionId, 
            [In] SyraLia.InvoiceTypeEnum TransactionType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        public 
        virtual extern bool InvoiceHasDepositedPayments(
            [In, MarshalAs(UnmanagedType.BStr)] string Source, 
            [In] int RecExSrcKeyVal, 
            [In] bool CieIsForeignCurrencyUsed, 
            [In] int UndepositedGLAcctId, 
            [In] int GLAccountParam, 
            [In] int InCurrencyId = 0);

        /// <summary>
        /// OpenOrdersBalance is an in/out CURRENCY that is read back after the call, the same way
        /// as AmountApplied in PaymentIsApplied.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        public 
        virtual extern bool CustHasOpenOrders(
            [In] int InCustId, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal OpenOrdersBalance);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809371)]
        public 
        virtual extern bool CustHasOpenQuotes(
            [In] int InCustId);

        /// <summary>
        /// All eight arguments are required. TotAmnt crosses as CURRENCY, while DiscPercent is a
        /// single-precision float, so a value such as 2.5 arrives exactly but 0.1 is approximated
        /// before the COM side sees it. TermMode is passed as a SyraLia.TermTypeEnum value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal InvoiceAvailableDiscount(
            [In] DateTime invoiDate, 
            [In] DateTime DueDate, 
            [In] DateTime DiscountDate, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal TotAmnt, 
            [In] float DiscPercent, 
            [In] int DiscDelay, 
            [In] SyraLia.TermTypeEnum TermMode, 
            [In] int DueNxtMonth);

        /// <summary>
        /// Returns a whole-number int. Both dates are optional and share the tick-constant default
        /// used by the balance methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809373)]
        public 
        virtual extern int GetAveragePaymentDelay(
            [In] int InCustId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateFrom, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo);

        /// <summary>
        /// This method returns nothing directly; both results come back only through MaxAmount and
        /// MaxDate, whose initial values are also sent in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809374)]
        public 
        virtual extern void GetMaximumHistoricBalance(
            [In] int InCustId, 
            [In, Out, MarshalAs(UnmanagedType.Currency)] ref decimal MaxAmount, 
            [In, Out] ref DateTime MaxDate);

        /// <summary>
        /// OldestInvDayNb is a required in/out argument and OldestInvId an optional one.
        /// SessionDate sits between them, so positional calls must keep that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809375)]
        public 
        virtual extern void GetOldestUnpaidInvoice(
            [In] int InCustId, 
            [In, Out] ref int OldestInvDayNb, 
            [In] DateTime SessionDate, 
            [In, Out, Optional] ref int OldestInvId);

        /// <summary>
        /// Has exactly the same parameter list as GetOldestUnpaidInvoice.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809376)]
        public 
        virtual extern void GetOldestUnpaidInvoiceUsingTermType(
            [In] int InCustId, 
            [In, Out] ref int OldestInvDayNb, 
            [In] DateTime SessionDate, 
            [In, Out, Optional] ref int OldestInvId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809377)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal ReceivedAmount(
            [In] int InInvoiID, 
            [In] DateTime DateTo);

        /// <summary>
        /// Returns a CURRENCY amount and can also write justificationPayCal and totalDueAmnt back.
        /// The trailing InvoiID string is in-only and differs from the int InInvoiID only by letter
        /// case, so C# named arguments must use the exact casing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809378)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetAdminChargeStandard(
            [In] DateTime DateTo, 
            [In] int InInvoiID, 
            [In] DateTime lastAdminChargeDate, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, 
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);

        /// <summary>
        /// Needs only the total and ExTermId, with no dates.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809379)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetFirstExpectedAmountCalendar(
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId);

        /// <summary>
        /// Takes the same totalAmount and ExTermId as GetFirstExpectedAmountCalendar, with a DateTo
        /// in front.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809380)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetExpectedAmountCalendar(
            [In] DateTime DateTo, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId);

        /// <summary>
        /// Writes three CURRENCY totals and a BSTR back through ref parameters. Its parameter list
        /// matches GetAdminChargePeriodic exactly, so a caller can choose between the two and keep
        /// one set of variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809381)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetAdminChargeCalendar(
            [In] DateTime DateTo, 
            [In] int InInvoiID, 
            [In] DateTime invoiDate, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId, 
            [In] DateTime lastAdminChargeDate, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalExpectedAmnt, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalReceivedAmnt, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, 
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809382)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetFirstExpectedAmountPeriodic(
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId);

        /// <summary>
        /// Unlike GetExpectedAmountCalendar, this method also takes invoiDate between DateTo and
        /// totalAmount, so the two methods cannot share a positional call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809383)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetExpectedAmountPeriodic(
            [In] DateTime DateTo, 
            [In] DateTime invoiDate, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809384)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetAdminChargePeriodic(
            [In] DateTime DateTo, 
            [In] int InInvoiID, 
            [In] DateTime invoiDate, 
            [In, MarshalAs(UnmanagedType.Currency)] decimal totalAmount, 
            [In] int ExTermId, 
            [In] DateTime lastAdminChargeDate, 
            [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string justificationPayCal, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalExpectedAmnt, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalReceivedAmnt, 
            [In, Out, Optional, MarshalAs(UnmanagedType.Currency)] ref decimal totalDueAmnt, 
            [In, Optional, MarshalAs(UnmanagedType.BStr)] string InvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809386)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal ExpectedAmount(
            [In] int InInvoiID, 
            [In] DateTime DateTo);

        /// <summary>
        /// The BSTR result is converted to a .NET string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809387)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public 
        virtual extern string ExpectedPONum(
            [In] int InInvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809388)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal CalculateFirstPayment(
            [In] int InInvoiID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809389)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal ExpectedCustomerAmount(
            [In] int InCustId, 
            [In] DateTime EndDate);

        /// <summary>
        /// The COM DATE result is converted to DateTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809390)]
        public 
        virtual extern DateTime FindLastDueDate(
            [In] int InInvoiID, 
            [In] DateTime ReferenceDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809393)]
        public 
        virtual extern int GetInvoiceTemplate(
            [In] SyraLia.InvoiceTypeEnum InvoiceType);

        /// <summary>
        /// Takes no arguments; the result comes entirely from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809394)]
        public 
        virtual extern int GetDefaultTerm();

        /// <summary>
        /// Struct marshaling makes the return value a VARIANT, so the object is a boxed value, or
        /// null for an empty VARIANT, and its runtime type must be tested before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809395)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public 
        virtual extern object GetPmtMethGLAcctId(
            [In] int ExPmtMethId);

        /// <summary>
        /// Takes no arguments, like GetDefaultTerm.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809396)]
        public 
        virtual extern int GetFirstPmtMeth();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809397)]
        public 
        virtual extern DateTime GetOldestUnpaidInvoiDate(
            [In] int InCustId, 
            [In] DateTime DateTo);

        /// <summary>
        /// Returns an int rather than CURRENCY, so no fractional part reaches the .NET side.
        /// SessionDate comes before the DateFrom and DateTo range.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809398)]
        public 
        virtual extern int GetAverageCustomerBalanceDue(
            [In] int InCustId, 
            [In] DateTime SessionDate, 
            [In] DateTime DateFrom, 
            [In] DateTime DateTo);

        /// <summary>
        /// ParamName crosses as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809399)]
        public 
        virtual extern int GetDefaultPaymentMethod(
            [In, MarshalAs(UnmanagedType.BStr)] string ParamName);

        /// <summary>
        /// Uses the same optional DateTo and ExSegmentId defaults as GetCustBalance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809400)]
        [return: MarshalAs(UnmanagedType.Currency)]
        public 
        virtual extern decimal GetCustHoldbackBalance(
            [In] int InCustId, 
            [In, Optional, DateTimeConstantAttribute(599264352000000000)] DateTime DateTo, 
            [In] int ExSegmentId = 0);

        /// <summary>
        /// Takes only the invoice id and returns a COM boolean converted to bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809401)]
        public 
        virtual extern bool InvoiceHoldbackHasPayments(
            [In] int InInvoiID);
    }
}
