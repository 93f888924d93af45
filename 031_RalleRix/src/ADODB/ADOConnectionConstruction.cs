/*
 * Declares the COM interface for wrapping a data source object and a session, reached through
 * IUnknown. It extends ADOConnectionConstruction15 and declares WrapDSOandSession, DSO and Session
 * again, in the same order and with the same DispIds. Every argument and result marshals as a raw
 * IUnknown.
 */
namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 0x200), Guid("00000551-0000-0010-8000-00AA006D2EA4"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ADOConnectionConstruction : ADOConnectionConstruction15
    {
        /// <summary>
        /// Both arguments are marshaled in as raw IUnknown pointers, not as wrapped interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WrapDSOandSession([In, MarshalAs(UnmanagedType.IUnknown)] object pDSO, [MarshalAs(UnmanagedType.IUnknown), In] object pSession);
        /// <summary>
        /// Read-only: there is no setter, so the value can only be fetched.
        /// </summary>
        [DispId(0x60010000)]
        object DSO { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
        [DispId(0x60010001)]
        object Session { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
    }
}
