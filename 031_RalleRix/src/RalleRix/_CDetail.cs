/*
 * Declares a dual COM interface for a detail record set, covering locating, loading, cursor
 * movement and Find, row editing and cancelling, validation and conflict resolution. Each member
 * is a one-line InternalCall forwarded to the COM object. Validate and ResolveConflicts hand back
 * details through reference parameters.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Windows.Forms;

namespace RalleRix
{
    /// <summary>
    /// The header interface declares the same members, but here Locate and EndLocate come first.
    /// Their vtable slots therefore differ, and neither declaration can stand in for the other.
    /// </summary>
    [ComImport, Guid("3033034A-6F3B-546D-B142-5C1D1FC7BAB6"), TypeLibType(4304)]
    public interface _CDetail
    {
        /// <summary>
        /// ID is an optional VARIANT. When it is omitted, C# passes Type.Missing, which reaches COM
        /// as a missing-argument VARIANT rather than as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool Locate([In, Optional, MarshalAs(UnmanagedType.Struct)] object ID);
        [MethodImpl(MethodImplOptions.InternalCall)] void EndLocate();
        [MethodImpl(MethodImplOptions.InternalCall)] bool IsCustomized();
        [MethodImpl(MethodImplOptions.InternalCall)] void AutoLoad();
        [MethodImpl(MethodImplOptions.InternalCall)] void OpenRecordsetFromStream([In, MarshalAs(UnmanagedType.Interface)] ADODB.Stream Stream);
        [MethodImpl(MethodImplOptions.InternalCall)] bool Add();
        [MethodImpl(MethodImplOptions.InternalCall)] bool Delete([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall)] bool MovePrevious();
        [MethodImpl(MethodImplOptions.InternalCall)] bool MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall)] bool MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall)] bool MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall)] void Find([In, MarshalAs(UnmanagedType.BStr)] string Field, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Defaults come from DefaultParameterValue attributes rather than C# = syntax, and callers
        /// see the same effect: empty Criterias and CustomSelect, ParentID 0 and KeySetMode false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool OpenObject([In] EvmeVio.OpenModeEnum OpenMode, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int ParentID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string CustomSelect, [In, Optional] EvmeVio.OpenOptionsEnum OpenOptions, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters, [In, Optional, DefaultParameterValue(false)] bool KeySetMode);
        [MethodImpl(MethodImplOptions.InternalCall)] void CloseObject();
        [MethodImpl(MethodImplOptions.InternalCall)] bool Refresh();
        /// <summary>
        /// With no arguments, the call resyncs with dsResyncAllValues and ResyncAll true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool Resync([In, Optional, DefaultParameterValue(EvmeVio.DataSetResyncEnum.dsResyncAllValues)] EvmeVio.DataSetResyncEnum ResyncValues, [In, Optional, DefaultParameterValue(true)] bool ResyncAll);
        /// <summary>
        /// ID has no default value, so an omitted ID is sent as 0. The error object may come back
        /// through the in-and-out reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool Save([In, Optional] int ID, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError);
        [MethodImpl(MethodImplOptions.InternalCall)] bool Cancel();
        [MethodImpl(MethodImplOptions.InternalCall)] bool CancelUpdate();
        [MethodImpl(MethodImplOptions.InternalCall)] void Sort([In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Field);
        /// <summary>
        /// Final is required while CurrentOnly defaults to false. Error details return through the
        /// in-and-out DataValidationError.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool Validate([In] bool Final, [In, Out, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IDataValidationError DataValidationError, [In, Optional, DefaultParameterValue(false)] bool CurrentOnly);
        /// <summary>
        /// Conflicts is optional and in-out, so the COM side may hand a conflicts object back
        /// through it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] bool ResolveConflicts([In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.CConflicts Conflicts);
    }
}
