/*
 * Exposes a COM-created class that implements the encryption interface. Its extern methods have no
 * managed body, so each call is dispatched to the registered COM class identified by the Guid.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace NorriTo
{
	[TypeLibType(2)]
	[Guid("E2F6CF9A-5BA2-434F-A01A-CBDFCADD0FD8")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class CEncryptClass : _CEncrypt, CEncrypt
	{
		/// <summary>
		/// EncryptKey is optional with no default and may be left out; EnhancedProvider defaults to
		/// false and ConvertToHex to true.
		/// </summary>
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string EncryptData([In] [MarshalAs(UnmanagedType.BStr)] string InputString, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string EncryptKey, [In] bool EnhancedProvider = false, [In] bool ConvertToHex = true);

		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string DecryptData([In] [MarshalAs(UnmanagedType.BStr)] string InputString, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string EncryptKey, [In] bool EnhancedProvider = false, [In] bool ConvertToAscii = true);
	}
}
