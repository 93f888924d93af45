/*
 * Declares the COM interface that GSubclassClass implements, with DispIds matching the class
 * member for member. Method order fixes each vtable slot, so the members must stay in this order.
 */
namespace PelbeVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("095D4B82-941B-4936-97F6-9C28716B9AF4"), ComImport, TypeLibType((short) 0x10d0)]
    public interface _GSubclass
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        bool IsDebuggingEnvironement();
        /// <summary>
        /// Subclass and UnSubclass share a signature: an ISubclass passed in/out and hWnd as a
        /// 32-bit int, each returning a Variant.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        object Subclass([MarshalAs(UnmanagedType.Interface), In, Out] ref ISubclass ObjSubclass, [In] int hWnd);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        object UnSubclass([MarshalAs(UnmanagedType.Interface), Out, In] ref ISubclass ObjSubclass, [In] int hWnd);
        /// <summary>
        /// Its four int parameters mirror _ISubclass.WindowProc, so a handler can pass its own
        /// arguments straight through.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        int CallOldWindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        short LoWord([In, Out] ref int DWord);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short HiWord([In, Out] ref int DWord);
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)]
        string MsgToText([In] int Code);
    }
}
