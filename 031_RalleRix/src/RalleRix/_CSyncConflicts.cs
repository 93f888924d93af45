/*
 * Declares a COM dual interface for walking a set of sync conflicts and resolving them. The
 * Move...Conflict methods and LocateConflict set a current conflict inside the COM object.
 * ResolveCurrentConflict takes no conflict identifier, so the positioning calls made before it
 * decide which conflict it acts on.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("2B2575F1-D52D-475F-B939-4DFF7B37FC1F")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncConflicts
	{
		/// <summary>
		/// These members follow the COM vtable order, which is neither alphabetical nor
		/// First-first, so keep the order unchanged.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809347)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveNextConflict();

		[System.Runtime.InteropServices.DispId(1610809348)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MovePreviousConflict();

		[System.Runtime.InteropServices.DispId(1610809349)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveFirstConflict();

		[System.Runtime.InteropServices.DispId(1610809350)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveLastConflict();

		/// <summary>
		/// Both GUIDs travel as BSTR text, not as System.Guid values.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809351)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool LocateConflict([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecordGuid, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceGuid);

		/// <summary>
		/// SyncImportResult is an optional in/out reference: the caller's value is sent in, and the
		/// COM object may overwrite it on return.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809352)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool ResolveCurrentConflict([System.Runtime.InteropServices.In()] RalleRix.SyncConflictActionEnum Action, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.Optional()] ref RalleRix.ImportStatusEnum SyncImportResult);
	}
}
