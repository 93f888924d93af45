/*
 * Declares a single-method COM callback interface; an implementer receives each error message as a
 * BSTR marshaled to a managed string.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarreZo
{
	[TypeLibType(4304)]
	[ComImport]
	[Guid("F3206A89-D28E-4B76-A71F-75682E3972CE")]
	public interface _IAutoTaskErrorCallBack
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void LogError([In] [MarshalAs(UnmanagedType.BStr)] string Message);
	}
}
