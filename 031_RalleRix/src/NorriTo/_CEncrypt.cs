/*
 * Declares the COM interface for encrypting and decrypting strings. CEncryptClass implements it
 * with matching DispIds, so early-bound and late-bound calls reach the same members.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace NorriTo
{
	[Guid("A4E748D5-1254-4648-B0FD-6C1FD5CFC3DC")]
	[ComImport]
	[TypeLibType(4304)]
	public interface _CEncrypt
	{
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string EncryptData([In] [MarshalAs(UnmanagedType.BStr)] string InputString, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string EncryptKey, [In] bool EnhancedProvider = false, [In] bool ConvertToHex = true);

		/// <summary>
		/// DecryptData mirrors EncryptData's parameters but ends with ConvertToAscii instead of
		/// ConvertToHex. Both default to true, so leaving the flag out behaves the same way on both
		/// sides.
		/// </summary>
		[DispId(1610809345)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string DecryptData([In] [MarshalAs(UnmanagedType.BStr)] string InputString, [In] [Optional] [MarshalAs(UnmanagedType.BStr)] string EncryptKey, [In] bool EnhancedProvider = false, [In] bool ConvertToAscii = true);
	}
}
