/*
 * Wraps a COM component that records supplier aging transactions. Every method is an extern stub:
 * the runtime forwards each call to the registered native implementation, and no managed code
 * runs.
 */
namespace ValraTro
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterface((short) 0) is ClassInterfaceType.None, so no class interface is generated and
    /// calls go through the implemented interfaces. The Guid must match the CLSID that is
    /// registered for the component, or `new` fails.
    /// </summary>
    [Guid("DDAC0615-70F1-49D7-811B-A34A9A094F77"), TypeLibType((short) 2), ComImport, ClassInterface((short) 0)]
    public class CSuppAgingTrxClass : _CSuppAgingTrx, CSuppAgingTrx
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        public virtual extern void BeginNewTransaction();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        public virtual extern void CompleteTransaction();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        public virtual extern void DeleteTransaction([In] int DetType, [In] int ExSrcId);
        /// <summary>
        /// Each Currency-marshaled decimal crosses as a COM CY, which is a 64-bit integer scaled by
        /// 10,000. For example, 100.5 is sent as 1,005,000, and only four decimal places survive.
        /// ExchangeRate travels as a VARIANT that defaults to a 16-bit 1. ExProjId is passed by
        /// reference, so the component can write a value back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        public virtual extern void InsertEntry([In] int ExSuppId, [In] int DetType, [In] DateTime DetDate, [MarshalAs(UnmanagedType.Currency), In] decimal DetAmnt, [In, MarshalAs(UnmanagedType.Currency)] decimal TaxAmnt, [In, MarshalAs(UnmanagedType.Currency)] decimal TotAmnt, [In, MarshalAs(UnmanagedType.Currency)] decimal PaidAmnt, [MarshalAs(UnmanagedType.Currency), In] decimal Balance, [In] int ExSrcId, [MarshalAs(UnmanagedType.BStr), In] string DocNo, [In] bool DocCredit, [In] DateTime DocOrderDate, [In] int DocOrderId, [DefaultParameterValue(-1), In, Optional] int ExCurrencyId, [Optional, MarshalAs(UnmanagedType.Struct), DefaultParameterValue((short) 1), In] object ExchangeRate, [In, Optional] int ExSegmentId, [Optional, DefaultParameterValue(false), In] bool PaymentCreditApplication, [DefaultParameterValue(false), Optional, In] bool PurcCredit, [DefaultParameterValue(0), Optional, In, Out] ref int ExProjId);
        /// <summary>
        /// The entry object is passed by reference, so the caller's variable may point at a
        /// different object after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        public virtual extern void InsertEntryEx([In, Out, MarshalAs(UnmanagedType.Interface)] ref CSuppAgingEntry Entry);
    }
}
