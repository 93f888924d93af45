/*
 * Declares a COM interface with three methods, Refresh, SetFocus and ZOrder, which take no
 * arguments and return nothing. The runtime forwards each call to the unmanaged object through
 * that method's vtable slot, so their order must stay as declared.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("ECF9B1D3-5FA8-4FFC-987E-2BBE839F1BC9")]
    public interface _CScriptFormWrapper
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        void SetFocus();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
        void ZOrder();
    }
}
