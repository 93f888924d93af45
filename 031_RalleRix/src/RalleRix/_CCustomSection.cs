/*
 * Declares a COM interface for a record-based section object worked through a cursor. Its members
 * cover opening it with OpenObject or from an ADODB stream, moving and finding rows, adding,
 * deleting, saving and cancelling edits, closing, validating and resolving conflicts. Validation
 * and conflict details come back through reference parameters that the COM side fills.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ADODB;
using EvmeVio;

namespace RalleRix
{
    /// <summary>
    /// No member carries MethodImpl here, yet calls still go through COM because the interface is
    /// ComImport, and vtable slots still follow declaration order.
    /// </summary>
    [ComImport, Guid("A268A8D6-1128-5966-82DA-85CC600222C9"), TypeLibType(4304)]
    public interface _CCustomSection
    {
        bool IsCustomized();
        void AutoLoad();
        void OpenRecordsetFromStream([In()] [MarshalAs(UnmanagedType.Interface)] Stream Stream);
        bool Add();
                bool Delete([In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)]
        ref IDataValidationError DataValidationError);
        bool MovePrevious();
        bool MoveNext();
        bool MoveFirst();
        bool MoveLast();
        void Find([In()] [MarshalAs(UnmanagedType.BStr)] string Field, [In()] [MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// C# callers may omit the optional arguments. Criterias and CustomSelect default to empty
        /// strings, ParentID to 0, OpenOptions to its zero value and KeySetMode to false, and an
        /// omitted Parameters arrives as Type.Missing.
        /// </summary>
        bool OpenObject([In()] OpenModeEnum OpenMode, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string Criterias, [In()] [Optional()][DefaultParameterValue(0)] int ParentID, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.BStr)] string CustomSelect, [In()] [Optional()] OpenOptionsEnum OpenOptions, [In()] [Optional()][MarshalAs(UnmanagedType.Struct)] object Parameters, [In()] bool KeySetMode = false);
        void CloseObject();
        bool Refresh();
        bool Resync([In()] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues, [In()] bool ResyncAll = true);
        /// <summary>
        /// ID has no default value, so an omitted ID is passed as 0. DataValidationError is in and
        /// out, so the caller's error variable may be replaced.
        /// </summary>
        bool Save([In()][Optional()] int ID, [In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        bool Cancel();
        bool CancelUpdate();
        void Sort([In()] [MarshalAs(UnmanagedType.BStr)] string Field = "");
        bool Validate([In()] bool Final, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In()] bool CurrentOnly = false);
        bool ResolveConflicts([In()] [Optional()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
    }
}
