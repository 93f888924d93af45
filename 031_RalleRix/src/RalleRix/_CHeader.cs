/*
 * Declares a dual COM interface for a header record set. It groups loading through AutoLoad, a
 * stream or OpenObject with locating, cursor movement, row editing, validation and conflict
 * resolution. Every member is InternalCall with MethodCodeType.Runtime, so the runtime supplies
 * the body and forwards the call to the COM object. Several calls return a bool and also pass
 * details back through reference parameters, so callers read both the result and the updated
 * argument.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using ADODB;
using MSXML2;
using EvmeVio;

namespace RalleRix
{
    /// <summary>
    /// TypeLibType 4304 marks the interface dual, dispatchable, non-extensible and hidden.
    /// Declaration order defines the vtable slots, and that order differs from the detail
    /// interface's.
    /// </summary>
    [ComImport, Guid("9ED39825-8CF4-526B-928B-4F70F39B0009"), TypeLibType(4304)]
    public interface _CHeader
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool IsCustomized();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AutoLoad();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void OpenRecordsetFromStream([In][MarshalAs(UnmanagedType.Interface)] Stream Stream);
        /// <summary>
        /// An omitted ID reaches COM as a missing VARIANT through Type.Missing, not as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Locate([In][Optional][MarshalAs(UnmanagedType.Struct)] object ID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EndLocate();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Add();
        /// <summary>
        /// DataValidationError is optional and passed by reference in both directions, so on return
        /// the caller's variable may hold an error object set by the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Delete([In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MovePrevious();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Find([In][MarshalAs(UnmanagedType.BStr)] string Field, [In][MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// OpenMode is the only required argument. Criterias and CustomSelect default to empty
        /// strings, ParentID to 0, OpenOptions to its zero value and KeySetMode to false, and an
        /// omitted Parameters is sent as Type.Missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool OpenObject(
            [In] OpenModeEnum OpenMode,
            [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Criterias,
            [In][Optional][DefaultParameterValue(0)] int ParentID,
            [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string CustomSelect,
            [In][Optional] OpenOptionsEnum OpenOptions,
            [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters,
            [In] bool KeySetMode = false);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void CloseObject();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Refresh();
        /// <summary>
        /// Calling Resync() with no arguments uses dsResyncAllValues with ResyncAll true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Resync([In] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues,
            [In] bool ResyncAll = true);
        /// <summary>
        /// ID has no default value, so an omitted ID is passed as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Save([In][Optional] int ID, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Cancel();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool CancelUpdate();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Sort([In][MarshalAs(UnmanagedType.BStr)] string Field = "");
        /// <summary>
        /// CurrentOnly defaults to false; Final has no default and must be given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Validate([In] bool Final, [In][Out][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In] bool CurrentOnly = false);
        /// <summary>
        /// Conflicts is optional and in-out, so the COM side may return a conflicts object through
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ResolveConflicts([In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
    }
}
