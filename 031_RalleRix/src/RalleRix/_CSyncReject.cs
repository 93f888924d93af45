/*
 * Declares a COM dual interface that browses rejected sync data through two separate cursors, one
 * over transactions and one over rejects, each with its own First, Last, Previous and Next
 * methods. get_CurrentTrxInfo, RetryCurrentReject and DeleteCurrentReject take no position
 * argument. They act on whatever the earlier Move, Locate or Refresh calls left current.
 */
namespace RalleRix
{

	/// <summary>
	/// FDual exposes the members both through the vtable and through IDispatch by DispId.
	/// FNonExtensible limits the dispatch side to these members, so both bindings must keep
	/// matching the COM type.
	/// </summary>
	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("63FA5F47-422B-4137-B401-CEF759EADA8A")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncReject
	{
		/// <summary>
		/// This SpecialName getter backs a parameterized property: DifferencesOnly is forwarded,
		/// and the text comes back as a BSTR.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1745027073)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string get_CurrentTrxInfo([System.Runtime.InteropServices.In()] bool DifferencesOnly);

		/// <summary>
		/// The transaction methods are declared First, Last, Previous, Next, which differs from the
		/// Next-first order in _CSyncConflicts; each interface must follow its own vtable.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809358)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveFirstTrx();

		[System.Runtime.InteropServices.DispId(1610809359)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveLastTrx();

		[System.Runtime.InteropServices.DispId(1610809360)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MovePreviousTrx();

		[System.Runtime.InteropServices.DispId(1610809361)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveNextTrx();

		[System.Runtime.InteropServices.DispId(1610809362)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveFirstReject();

		[System.Runtime.InteropServices.DispId(1610809363)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveLastReject();

		[System.Runtime.InteropServices.DispId(1610809364)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MovePreviousReject();

		[System.Runtime.InteropServices.DispId(1610809365)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveNextReject();

		[System.Runtime.InteropServices.DispId(1610809366)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool RefreshTransaction();

		/// <summary>
		/// It locates a reject by a BSTR record GUID plus an int ID, whereas LocateConflict takes
		/// two GUID strings.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809367)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool LocateReject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RecordGuid, [System.Runtime.InteropServices.In()] int ID);

		/// <summary>
		/// NewRejectReason is in/out, so read it again after the call, since the COM object may
		/// write a new reason into it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809368)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool RetryCurrentReject([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string NewRejectReason);

		/// <summary>
		/// It returns nothing, so a failing HRESULT can surface only as a COM exception from the
		/// call.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809369)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void DeleteCurrentReject();
	}
}
