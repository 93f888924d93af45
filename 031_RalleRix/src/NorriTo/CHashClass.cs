/*
 * Exposes a COM-created class whose single method hashes a string. The result comes back as a
 * SAFEARRAY of unsigned bytes, which the marshaler converts to a managed byte[].
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace NorriTo
{
	[Guid("A81AFD6D-5F47-40C5-AB0C-CE5F18986C2A")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(2)]
	[ComImport]
	public class CHashClass : _CHash, CHash
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		[return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_UI1)]
		public virtual extern byte[] HashText([In] [MarshalAs(UnmanagedType.BStr)] string Text);
	}
}
