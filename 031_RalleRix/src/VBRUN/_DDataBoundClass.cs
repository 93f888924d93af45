/*
 * Declares a dispatch-only COM interface holding only the data-bound pair of members, with the
 * same ids 1 and 2 used by the combined interface.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("EB41E8C1-4442-11D1-8906-00A0C9110049"), TypeLibType(4240), ComImport]
    public interface _DDataBoundClass
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void PropertyChanged([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
        /// <summary>
        /// Because dispatch is by id, this id must stay 2 to reach the same COM method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig), DispId(2)]
        bool CanPropertyChange([In, MarshalAs(UnmanagedType.BStr)] string PropertyName = "");
    }
}
