/*
 * Declares the COM dual interface for settings held by an external component: a read-only
 * DataPath, a getter and a setter keyed by a DalbeDor value, an editor call and an availability
 * check. The runtime forwards each call to the COM object, and the interface itself holds no
 * state.
 */
namespace RalleRix
{

	/// <summary>
	/// ComImport with this GUID binds the interface to an existing COM interface ID, and member
	/// order must match that interface's vtable, because inserting or reordering members shifts
	/// every slot and sends calls to the wrong method.
	/// </summary>
	[System.Runtime.InteropServices.ComImport()]
	[System.Runtime.InteropServices.Guid("9203EC36-A427-407A-AC38-23AF77ECB5C3")]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _CSettings
	{
		string DataPath { get; }
		/// <summary>
		/// The result is marshalled as a VARIANT, so it arrives as a boxed object whose runtime
		/// type depends on the setting read.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809357)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		object GetSetting([System.Runtime.InteropServices.In()] DalbeDor Setting);

		/// <summary>
		/// All four parameters are optional, and InitialCategory and InitialSubCategory default to
		/// an empty BSTR string.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809358)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool ShowEditor([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] CParamEditorParameters Parameters, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string InitialCategory, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string InitialSubCategory, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Section);

		/// <summary>
		/// Value goes out as a VARIANT, matching the form in which GetSetting returns it.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809359)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool LetSetting([System.Runtime.InteropServices.In()] DalbeDor Setting, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);

		[System.Runtime.InteropServices.DispId(1610809360)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool IsSettingAvailableDisconnected([System.Runtime.InteropServices.In()] DalbeDor Setting);
	}
}
