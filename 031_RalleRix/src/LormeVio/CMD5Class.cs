/*
 * Wraps a COM coclass whose members all run in the COM object, with no managed logic added here.
 * Strings cross as BSTRs and byte buffers as SAFEARRAYs of unsigned bytes. Most parameters are
 * passed by ref, so the COM side can write back into the caller's variables, and literals cannot
 * be passed to them directly.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    [ComImport, Guid("1BD9616C-D1DE-48B0-86A4-77D11AE76C4F"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class CMD5Class : _CMD5, CMD5
    {
        // Methods
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DigestFileToHexStr([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileName);
        /// <summary>
        /// SourceString is ref, so the caller's string variable may come back changed after the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DigestStrToHexStr([In, Out, MarshalAs(UnmanagedType.BStr)] ref string SourceString);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetValues();
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MD5Final();
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MD5Init();
        /// <summary>
        /// InputLen and InputBuffer are passed separately, so the length given and
        /// InputBuffer.Length are two independent values. The array crosses as a SAFEARRAY of
        /// VT_UI1 and, being ref, is marshalled back to the caller on return.
        /// </summary>
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void MD5Update([In, Out] ref int InputLen, [In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] InputBuffer);
        /// <summary>
        /// Both arguments are ref ints, so each must be a variable and may be overwritten by the
        /// COM side.
        /// </summary>
        [DispId(0x60030012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int LongLeftRotate([In, Out] ref int Value, [In, Out] ref int bits);
    }
}
