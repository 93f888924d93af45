namespace ADODB
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IUnknown-based interface that exposes the command's underlying OLE DB object as a raw IUnknown. Both
    /// get and set pass it unwrapped.
    /// </summary>
    [TypeLibType((short) 0x200), Guid("00000517-0000-0010-8000-00AA006D2EA4"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ADOCommandConstruction
    {
        [DispId(0x60010000)]
        object OLEDBCommand { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.IUnknown)] set; }
    }
}
