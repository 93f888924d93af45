/*
 * Declares the COM interface that gets or replaces the underlying stream object. The stream is
 * marshaled as raw IUnknown in both directions.
 */
namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("00000568-0000-0010-8000-00AA006D2EA4"), TypeLibType((short) 0x1200), ComImport]
    public interface ADOStreamConstruction
    {
        [DispId(0x60020000)]
        object Stream { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
    }
}
