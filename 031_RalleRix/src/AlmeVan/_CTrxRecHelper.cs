/*
 * Declares COM methods that read and update recurring-transaction frequency, last-run and next-run
 * dates, plus a next-date helper. Each call runs through COM interop with no managed body.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace AlmeVan
{
    [ComImport, Guid("9C6AB2A7-EC29-5FDC-998B-21ADDD009908"), TypeLibType(4304)]
    public interface _CTrxRecHelper
    {
        /// <summary>
        /// The three single-value getters each take the same (TransactionType, ExTrxId) key.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050002)]
        SyraLia.RecurringTransactionFrequencyEnum GetTrxRecFrequency([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050003)]
        DateTime GetTrxRecLastRun([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        [DispId(0x60050004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime GetTrxRecNextRun([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId);
        /// <summary>
        /// Returns a bool and writes frequency, last run and next run into the optional ref
        /// arguments. If callers omit them or drop ref, those outputs are discarded.
        /// </summary>
        [DispId(0x60050005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool GetTrxRecInfo([In] SyraLia.RecurringTransactionTypeEnum TransactionType, [In] int ExTrxId, [Out, Optional, In] ref SyraLia.RecurringTransactionFrequencyEnum Frequency, [Optional, In, Out] ref DateTime LastRun, [Optional, In, Out] ref DateTime NextRun);
        /// <summary>
        /// Unlike the other methods, this one takes no transaction key; it works from a date and a
        /// frequency only.
        /// </summary>
        [DispId(0x60050006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        DateTime GetNextDate([In] DateTime ReferenceDate, [In] SyraLia.RecurringTransactionFrequencyEnum Frequency);
        /// <summary>
        /// The two update methods take SyraLia.TransactionTypeEnum rather than
        /// RecurringTransactionTypeEnum, so callers must pass a value of that other enum type. The
        /// result comes back as a VARIANT boxed into object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050007)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object UpdateRecurringTransactionDates([In] SyraLia.TransactionTypeEnum TransactionType, [In] int ExTrxId, [In] DateTime LastRun, [In] DateTime NextRun);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60050008)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object UpdateTransactionOnHold([In] SyraLia.TransactionTypeEnum TransactionType, [In] int ExTrxId);
    }
}
