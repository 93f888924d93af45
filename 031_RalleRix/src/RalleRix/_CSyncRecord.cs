/*
 * Declares a COM dual interface for a single sync record. Init takes a record ID and a section and
 * reports a SyncRecordActionEnum back by reference. LoadRecord loads by a condition string.
 * LoadCurrentData and BuildWhereClause take no record argument, so they work on whatever record
 * the object currently holds.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("94ACA1FA-D7F0-4D03-AF3A-84A635739E3E")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncRecord
	{
		/// <summary>
		/// RecordAction is in/out: the caller's value goes to the COM object, which may replace it
		/// before the call returns.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809366)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void Init([System.Runtime.InteropServices.In()] int RecordId, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref RalleRix.SyncRecordActionEnum RecordAction);

		/// <summary>
		/// ExcludeSyncColumns defaults to false, so LoadCurrentData() is the same call as
		/// LoadCurrentData(false).
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809367)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void LoadCurrentData([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.DefaultParameterValue(false)] bool ExcludeSyncColumns);

		/// <summary>
		/// When omitted, Connection goes out as a null IDispatch and ExcludeSyncColumns as false,
		/// so LoadRecord(cond, section) passes both defaults.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809372)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool LoadRecord([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Condition, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.DefaultParameterValue(false)] bool ExcludeSyncColumns);

		/// <summary>
		/// It takes no arguments, so the clause it returns can only reflect state the COM object
		/// already holds.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809373)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string BuildWhereClause();
	}
}
