/*
 * Declares a COM proxy that moves an ordering in and out as a VBA Collection. GetOrderByID returns
 * a Collection as a COM interface, SetOrderByID hands one in, and CommitSegmentDefOrder takes no
 * arguments. All three are extern, so each call crosses into the native object.
 */
namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using VBA;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("61B3CD08-D08A-409D-94E9-8BB26A5732D0"), ComImport]
    public class CSegmentDefOrderClass : _CSegmentDefOrder, CSegmentDefOrder
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)]
        public virtual extern void CommitSegmentDefOrder();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Collection GetOrderByID();
        [DispId(0x60020009), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetOrderByID([In, MarshalAs(UnmanagedType.Interface)] Collection Order);
    }
}
