/*
 * Declares a COM dual interface for stepping through the sources of a sync conflict. The
 * Move...Source methods shift a position held inside the COM object, and the two info accessors
 * return BSTR text about the record there. Neither accessor takes a position, so what it returns
 * depends on the Move or Refresh calls made before it.
 */
namespace RalleRix
{

	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("399FE946-AF9F-4C76-AAE0-6D65C11ADEBC")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSyncConflict
	{
		/// <summary>
		/// SpecialName marks this get_ method as the accessor of a parameterized COM property,
		/// which C# cannot declare as a property. DifferencesOnly is passed through to the COM
		/// object.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1745027076)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string get_CurrentTrxRecordInfo([System.Runtime.InteropServices.In()] bool DifferencesOnly);

		[System.Runtime.InteropServices.DispId(1745027075)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[System.Runtime.CompilerServices.SpecialName()]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string get_CurrentMergedRecordInfo([System.Runtime.InteropServices.In()] bool DifferencesOnly);

		/// <summary>
		/// The Move methods and RefreshSource each return the COM object's own bool, and this
		/// declaration gives it no fixed meaning.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809357)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveFirstSource();

		[System.Runtime.InteropServices.DispId(1610809358)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveLastSource();

		[System.Runtime.InteropServices.DispId(1610809359)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MoveNextSource();

		[System.Runtime.InteropServices.DispId(1610809360)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool MovePreviousSource();

		[System.Runtime.InteropServices.DispId(1610809361)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool RefreshSource();
	}
}
