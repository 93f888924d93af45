using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
	/// <summary>
	/// Dual interface, so member order must match the type library vtable.
	/// </summary>
	[Guid("1DE3BBB8-F5F0-48A3-8FB3-8E915091E2C7")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface _CField
	{
		/// <summary>
		/// DispId 0 marks Value as the default member, so late-bound access to a field without a
		/// member name reads or writes it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[DispId(0)]
		[TypeLibFunc(TypeLibFuncFlags.FUiDefault)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_Value();

		/// <summary>
		/// The setter takes the value by reference, so pass a variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[DispId(0)]
		[TypeLibFunc(TypeLibFuncFlags.FUiDefault)]
		void set_Value([In][Out][MarshalAs(UnmanagedType.Struct)] ref object p0);

		/// <summary>
		/// ReplaceNull is true when omitted.
		/// </summary>
		[DispId(1745027076)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[SpecialName]
		object get_OriginalValue([In] bool ReplaceNull = true);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809361)]
		bool IsDateDataType();

		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool IsCharDataType();

		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool IsNumDataType();
	}
}
