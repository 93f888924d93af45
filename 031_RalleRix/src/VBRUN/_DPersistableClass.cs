/*
 * Declares a dispatch-only COM interface with a single property-change notice at DispId 1, the
 * same id the other interfaces in this group use for it.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(4240), Guid("EB41E8C4-4442-11D1-8906-00A0C9110049"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport]
    public interface _DPersistableClass
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PropertyChanged([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
    }
}
