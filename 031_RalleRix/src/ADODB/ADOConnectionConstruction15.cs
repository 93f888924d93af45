/*
 * Declares the base IUnknown interface for wrapping a data source object and a session: one method
 * that takes both objects, and two read-only properties. ADOConnectionConstruction derives from it
 * and declares the same three members again.
 */
namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport, TypeLibType((short) 0x200), Guid("00000516-0000-0010-8000-00AA006D2EA4")]
    public interface ADOConnectionConstruction15
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WrapDSOandSession([In, MarshalAs(UnmanagedType.IUnknown)] object pDSO, [MarshalAs(UnmanagedType.IUnknown), In] object pSession);
        /// <summary>
        /// DSO and Session have getters only, and both return raw IUnknown references.
        /// </summary>
        [DispId(0x60010000)]
        object DSO { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
        [DispId(0x60010001)]
        object Session { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
    }
}
