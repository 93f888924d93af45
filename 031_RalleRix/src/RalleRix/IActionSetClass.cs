/*
 * Declares the COM coclass wrapper through which managed code reaches an object exposing the
 * action-set interfaces, and the runtime forwards each bodiless extern member to that object. The
 * ActionsTrue getter and setter share one DispId, as do the ActionsFalse getter and setter, so
 * each pair works as a single dispatch property.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("29495D1D-3714-40DB-B34B-D95E24AFFDD8")]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class IActionSetClass : _IActionSet, IActionSet
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CActions get_ActionsTrue();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027074)]
        public virtual extern void set_Conditions([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object p0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027073)]
        public virtual extern void set_ActionsTrue([In, Out, MarshalAs(UnmanagedType.Interface)] ref CActions p0);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027072)]
        public virtual extern void set_ActionsFalse([In, Out, MarshalAs(UnmanagedType.Interface)] ref CActions p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(1745027072)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CActions get_ActionsFalse();
    }
}
