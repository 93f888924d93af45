/*
 * Declares a COM scroll-bar helper in which every property accessor takes a ScrollBarConstantsEnum
 * index, so SmallChange, Enabled, Min, Max, Value and LargeChange are read and written per bar.
 * Create takes an int handle and Remove takes nothing. Each get/set pair shares one DispId, which
 * is how late-bound callers see the pair as a single property.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
	[ComImport, Guid("D06501F8-B2E5-4E8D-88DA-05214880130C"), TypeLibType((short) 0x10d0)]
	public interface _CScrollBars
	{
		/// <summary>
		/// These accessors are declared as methods, so C# code calls get_SmallChange(bar) and
		/// set_SmallChange(bar, n) directly rather than using property syntax.
		/// </summary>
		[DispId(0x68030005), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_SmallChange([In] ScrollBarConstantsEnum ScrollBar);

		[DispId(0x68030005), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_SmallChange([In] ScrollBarConstantsEnum ScrollBar, [In] int p1);

		[DispId(0x68030004), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		bool get_Enabled([In] ScrollBarConstantsEnum ScrollBar);

		/// <summary>
		/// By default COM interop marshals bool as VARIANT_BOOL.
		/// </summary>
		[DispId(0x68030004), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Enabled([In] ScrollBarConstantsEnum ScrollBar, [In] bool p1);

		[DispId(0x68030003), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_Min([In] ScrollBarConstantsEnum ScrollBar);

		[DispId(0x68030003), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Min([In] ScrollBarConstantsEnum ScrollBar, [In] int p1);

		[DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_Max([In] ScrollBarConstantsEnum ScrollBar);

		[DispId(0x68030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Max([In] ScrollBarConstantsEnum ScrollBar, [In] int p1);

		[DispId(0x68030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_Value([In] ScrollBarConstantsEnum ScrollBar);

		[DispId(0x68030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_Value([In] ScrollBarConstantsEnum ScrollBar, [In] int p1);

		/// <summary>
		/// Declarations run from DispId 0x68030005 down to 0x68030000. The vtable follows this
		/// declaration order, not the DispIds, so keep the order when adding members.
		/// </summary>
		[DispId(0x68030000), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		int get_LargeChange([In] ScrollBarConstantsEnum ScrollBar);

		[DispId(0x68030000), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void set_LargeChange([In] ScrollBarConstantsEnum ScrollBar, [In] int p1);

		/// <summary>
		/// Handle is passed by value as a 32-bit int.
		/// </summary>
		[DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Create([In] int Handle);

		[DispId(0x6003000A), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
		void Remove();
	}
}
