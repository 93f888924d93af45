/*
 * COM contract exposing a conditions object and two CActions collections, ActionsTrue and
 * ActionsFalse, through property accessors.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType((short) 0x10d0), Guid("E1B60889-60A4-4847-9462-16253F5941BD")]
    public interface _IActionSet
    {
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030002)]
        void set_Conditions([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object p0);
        /// <summary>
        /// This getter and setter share DispId 0x68030001, as a COM property get/put pair does, and
        /// SpecialName marks both as accessors of one property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030001)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CActions get_ActionsTrue();
        /// <summary>
        /// The setter takes the collection by reference, so the reference the caller holds can be
        /// replaced by the callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030001)]
        void set_ActionsTrue([In, Out, MarshalAs(UnmanagedType.Interface)] ref CActions p0);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030000)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CActions get_ActionsFalse();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030000), SpecialName]
        void set_ActionsFalse([In, Out, MarshalAs(UnmanagedType.Interface)] ref CActions p0);
    }
}
