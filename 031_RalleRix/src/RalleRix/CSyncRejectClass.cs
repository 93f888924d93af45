/*
 * Wraps a COM object for rejected sync entries, navigated at two levels. The Trx methods move
 * among transactions and the Reject methods move among rejects. Both positions are held in the COM
 * object, because this class has no fields. LocateReject jumps to a reject by record GUID and
 * integer id, after which the current reject can be retried or deleted.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("B15FBB2B-8DD1-41A1-9D97-E135A6279858")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncRejectClass : _CSyncReject, CSyncReject
    {
        /// <summary>
        /// Like the other get_ members that take an argument, this is a parameterised COM property
        /// surfaced as a method. It returns the text as a BSTR.
        /// </summary>
        [DispId(1745027073)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CurrentTrxInfo([In] bool DifferencesOnly);

        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveFirstTrx();

        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveLastTrx();

        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MovePreviousTrx();

        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveNextTrx();

        [DispId(1610809362)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveFirstReject();

        [DispId(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveLastReject();

        [DispId(1610809364)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MovePreviousReject();

        [DispId(1610809365)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveNextReject();

        [DispId(1610809366)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool RefreshTransaction();

        [DispId(1610809367)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool LocateReject([In][MarshalAs(UnmanagedType.BStr)] string RecordGuid, [In] int ID);

        /// <summary>
        /// NewRejectReason is an in/out BSTR passed by ref. The caller's string goes in and the COM
        /// side may overwrite it, so a variable must be passed, not a literal.
        /// </summary>
        [DispId(1610809368)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool RetryCurrentReject([In][Out][MarshalAs(UnmanagedType.BStr)] ref string NewRejectReason);

        /// <summary>
        /// Unlike every other member of this class, this returns no value, so the caller gets no
        /// success flag or text back.
        /// </summary>
        [DispId(1610809369)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void DeleteCurrentReject();
    }
}
