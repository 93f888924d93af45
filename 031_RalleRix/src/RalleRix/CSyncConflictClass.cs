/*
 * Wraps a COM object that exposes one sync conflict and its sources. The Move methods and
 * RefreshSource act on a position kept inside the COM object, since this class has no fields. The
 * two get_ methods return record text as BSTRs, with DifferencesOnly passed through unchanged.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("A1BB5C2F-014E-43F3-B186-9FDA968088A5")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncConflictClass : _CSyncConflict, CSyncConflict
    {
        /// <summary>
        /// A get_ prefix taking an argument is how a parameterised COM property is surfaced, which
        /// is why this is a method rather than a C# property.
        /// </summary>
        [DispId(1745027076)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CurrentTrxRecordInfo([In] bool DifferencesOnly);

        [DispId(1745027075)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_CurrentMergedRecordInfo([In] bool DifferencesOnly);

        [DispId(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveFirstSource();

        [DispId(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveLastSource();

        [DispId(1610809359)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveNextSource();

        [DispId(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MovePreviousSource();

        [DispId(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool RefreshSource();
    }
}
