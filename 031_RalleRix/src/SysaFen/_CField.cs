/*
 * Declares one field of a COM recordset row: its current and original value, both VARIANTs, and
 * three checks on its data type.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SysaFen
{
	[Guid("1DE3BBB8-F5F0-48A3-8FB3-8E915091E2C7")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface _CField
	{
		/// <summary>
		/// DispId 0 makes Value the default member, so late-bound callers that read the field
		/// itself get Value.
		/// </summary>
		[DispId(0)]
		object Value { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }

		/// <summary>
		/// ReplaceNull is true unless the caller passes false.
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
