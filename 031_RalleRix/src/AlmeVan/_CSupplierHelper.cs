/*
 * Declares a dual COM interface for queries keyed by supplier, purchase, payment or project ids,
 * marshalled through runtime interop like the other AlmeVan interfaces. It also uses the SyraLia
 * enums PurchaseTypeEnum and TermTypeEnum, which cross the boundary as their integer values.
 * Several methods take arguments by reference, so the COM side can change the caller's variables.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SyraLia;

namespace AlmeVan
{
    [ComImport]
    [Guid("7DD5F700-BD01-44A5-ABA3-C3CCFB36A0AF")]
    [TypeLibType(4304)]
    public interface _CSupplierHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809349)]
        decimal PurchasePaidAmnt([In] int InPurcId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809350)]
        decimal PurchaseBalanceAtDate([In] int InPurcId, [In] DateTime EndDate);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        bool SuppHasOpenPurcOrders([In] int InSuppID);

        /// <summary>
        /// InSuppID is passed by reference even though its name marks it as an input. The COM side
        /// may overwrite it, and the caller's variable holds the new value after the call, so pass
        /// a copy if the original id is needed afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        bool SuppHasOpenRec([In][Out] ref int InSuppID);

        /// <summary>
        /// PurcType is optional and by reference. When it is omitted, the compiler passes a
        /// temporary, and any value written back is lost.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        bool SuppHastPurcOpenExpectedRec([In][Out] ref int InSuppID, [In][Out][Optional] ref PurchaseTypeEnum PurcType);

        /// <summary>
        /// An omitted DateTo takes the DateTimeConstant value and an omitted ExSegmentId passes 0;
        /// the COM side receives these exactly like explicit arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809354)]
        decimal GetSuppBalance([In] int InSuppID, [Optional] [In][DateTimeConstant(599264352000000000L)]  DateTime DateTo,  [In] int ExSegmentId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809355)]
        decimal GetSuppBalanceProj([In] int InProjId, [Optional] [In][DateTimeConstant(599264352000000000L)]  DateTime DateTo, [In] int ExSegmentId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809356)]
        decimal GetSuppHoldbackBalanceProj([In] int ExProjId,  [In] int ExSegmentId = 0);

        /// <summary>
        /// CheckIfExist defaults to false, so a call with no argument passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809357)]
        int GetAccountantID([In] bool CheckIfExist = false);
 
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809358)]
        decimal GetSuppOpenCredits([In] int InSuppID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809359)]
        CSupplierPurcInfo GetLastPurcInfo([In] int InSuppID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809360)]
        CSupplierPmtInfo GetLastPmtInfo([In] int InSuppID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809361)]
        CSupplierPurcInfo GetLastPurcInfoProj([In] int ExProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809362)]
        CSupplierPmtInfo GetLastPmtInfoProj([In] int ExProjId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        bool PurchaseHasPayments([In] int InPurcId);

        /// <summary>
        /// TotAmnt is marshalled as Currency, so the decimal must fit that type's range and is
        /// carried to four decimal places. DiscPercent is a 32-bit float, so fractional percentages
        /// can lose precision before the COM side sees them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809364)]
        decimal PurchaseAvailableDiscount([In] DateTime PurcDate, [In] DateTime DueDate, [In] DateTime DiscountDate, [In][MarshalAs(UnmanagedType.Currency)] decimal TotAmnt, [In] float DiscPercent, [In] int DiscDelay, [In] TermTypeEnum TermMode, [In] int DueNxtMonth);

        /// <summary>
        /// AmountApplied is an optional by-reference Currency value. The COM side can write a value
        /// back into the caller's decimal, while an omitted argument gets a temporary whose result
        /// is dropped.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809365)]
        bool PaymentIsApplied([In] int InPmtId, [Optional][In][Out][MarshalAs(UnmanagedType.Currency)] ref decimal AmountApplied);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809366)]
        decimal PaymentUnappliedAmount([In] int InPmtId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        bool IsStockReceivedForPO([In] int InPurcId, [In] int InSuppID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809368)]
        bool IsStockInvoicedForReception([In] int InPurcId, [In] int InSuppID);

        /// <summary>
        /// PurchaseType crosses as the enum's underlying integer, so its values must agree with the
        /// enumeration the COM side expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809369)]
        int GetPurchaseTemplate([In] PurchaseTypeEnum PurchaseType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809370)]
        bool SuppHasExpectedPurcOrders([In] int InSuppID);

        /// <summary>
        /// The first argument is a purchase id, while GetSuppHoldbackBalanceProj above takes a
        /// project id; both default the segment to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Currency)]
        [DispId(1610809371)]
        decimal GetSuppHoldbackBalance([In] int InPurcId, [In][Optional][DateTimeConstant(599264352000000000L)] DateTime DateTo, [In] int ExSegmentId = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809372)]
        bool PurchaseHoldbackHasPayments([In] int InPurcId);
    }
}
