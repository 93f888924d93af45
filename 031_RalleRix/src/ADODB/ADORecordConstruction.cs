/*
 * Declares a dual-default COM interface, since it has no InterfaceType attribute, that attaches a
 * row object through IUnknown. Row can be read and written.
 */
namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 0x1200), ComImport, Guid("00000567-0000-0010-8000-00AA006D2EA4")]
    public interface ADORecordConstruction
    {
        [DispId(0x60020000)]
        object Row { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
        /// <summary>
        /// ParentRow has only a setter, so callers can assign it but never read it back.
        /// </summary>
        [DispId(0x60020002)]
        object ParentRow { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
    }
}
