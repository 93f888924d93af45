/*
 * Describes a COM parameter object that holds a VARIANT value and a VBA variant type, with
 * let_Value as a separate by-value assignment entry point beside the Value property.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("8F47F0B9-6C8F-4F96-B361-D2CFE869C80A"), TypeLibType((short) 0x10d0)]
	public interface _CParameter
	{
		// Methods
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x68030000), SpecialName]
		void let_Value([In, MarshalAs(UnmanagedType.Struct)] object p0);
		object Value { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
		VBA.VbVarType DataType { get; set; }
	}
}
