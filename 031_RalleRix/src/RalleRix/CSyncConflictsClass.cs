/*
 * Wraps a COM collection of sync conflicts with a current-conflict cursor held in the COM object.
 * Callers position the cursor with the Move methods or LocateConflict. ResolveCurrentConflict then
 * applies an action to the conflict at that position.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("BE436E90-509B-424A-BA62-C45AA5D37879")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncConflictsClass : _CSyncConflicts, CSyncConflicts
    {
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveNextConflict();

        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MovePreviousConflict();

        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveFirstConflict();

        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveLastConflict();

        /// <summary>
        /// Finds a conflict by two GUID strings passed as BSTRs and reports the result as a bool.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool LocateConflict([In][MarshalAs(UnmanagedType.BStr)] string RecordGuid, [In][MarshalAs(UnmanagedType.BStr)] string SourceGuid);

        /// <summary>
        /// SyncImportResult is declared ref with In and Out, so a C# caller must supply a variable,
        /// and the COM side can write a status back into it.
        /// </summary>
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ResolveCurrentConflict([In] SyncConflictActionEnum Action, [In][Out][Optional] ref ImportStatusEnum SyncImportResult);
    }
}
