/*
 * Declares a one-method dual COM interface whose Display call is bound to a fixed dispatch id; the
 * last two interface arguments are optional, and an omitted DesignerObject travels as a null
 * IDispatch.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using RalleRix;
using EvmeVio;

namespace BelraRen
{
    [ComImport, Guid("62AE7A7E-5EE1-5608-8952-B2EA8CB3DC25"), TypeLibType(4304)]
    public interface _CDynaCoolBarEditor
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Display([In] bool AllowSecurity, [MarshalAs(UnmanagedType.Interface), In] CUsers Users, [Optional, MarshalAs(UnmanagedType.Interface), In] CControl DynaCoolBar, [Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] _IDesignerObject DesignerObject);
    }
}
