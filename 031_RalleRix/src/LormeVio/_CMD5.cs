/*
 * Declares a COM interface for MD5 digests that returns hex strings for a file or a string. It
 * also exposes separate calls that take a length and a byte buffer. Early-bound calls use vtable
 * slots, so the members must keep their declared order.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
   [Guid("A49FD0E2-A86F-4035-8C8F-BE18FA22C42A")]
   [TypeLibType(4304)]
   [ComImport]
   public interface _CMD5
   {
      /// <summary>
      /// FileName goes by ref, so the callee may overwrite the caller's string variable.
      /// </summary>
      [DispId(1610809348)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.BStr)]
      string DigestFileToHexStr([MarshalAs(UnmanagedType.BStr), In, Out] ref string FileName);
      
      /// <summary>
      /// SourceString is by ref as well, so a literal cannot be passed directly.
      /// </summary>
      [DispId(1610809349)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.BStr)]
      string DigestStrToHexStr([MarshalAs(UnmanagedType.BStr), In, Out] ref string SourceString);
      
      [DispId(1610809351)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      [return: MarshalAs(UnmanagedType.BStr)]
      string GetValues();
      
      [DispId(1610809353)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void MD5Init();
      
      [DispId(1610809354)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void MD5Final();
      
      /// <summary>
      /// Both arguments are ref. The buffer marshals as a SAFEARRAY of unsigned bytes, so callers
      /// hold both in variables, e.g. byte[] b = {1, 2}; int n = 2;.
      /// </summary>
      [DispId(1610809355)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      void MD5Update([In] [Out] ref int InputLen, [In] [Out] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_UI1)] ref byte[] InputBuffer);
      
      [DispId(1610809362)]
      [MethodImpl(MethodImplOptions.InternalCall)]
      int LongLeftRotate([In] [Out] ref int Value, [In] [Out] ref int bits);
   }
}
