/*
 * Declares a COM class for window subclassing whose members are extern calls that the runtime
 * forwards to the COM object. Subclass and UnSubclass take an ISubclass handler by reference plus
 * hWnd as a 32-bit int, and each returns a Variant. CallOldWindowProc takes the same four int
 * arguments as _ISubclass.WindowProc and returns an int.
 */
namespace PelbeVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("274BF2CA-7351-4E66-9859-65EA5EF3624E"), ClassInterface(ClassInterfaceType.None), TypeLibType((short) 11), ComImport]
    public class GSubclassClass : _GSubclass, GSubclass
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsDebuggingEnvironement();
        /// <summary>
        /// ObjSubclass is in/out, so the COM side may change which handler the caller's variable
        /// refers to.
        /// </summary>
        [DispId(0x60030001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Subclass([MarshalAs(UnmanagedType.Interface), In, Out] ref ISubclass ObjSubclass, [In] int hWnd);
        [DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object UnSubclass([In, MarshalAs(UnmanagedType.Interface), Out] ref ISubclass ObjSubclass, [In] int hWnd);
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int CallOldWindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
        /// <summary>
        /// DWord is passed by reference even though only a short comes back, so the COM side may
        /// change the caller's int. HiWord has the same signature.
        /// </summary>
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern short LoWord([In, Out] ref int DWord);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        public virtual extern short HiWord([In, Out] ref int DWord);
        /// <summary>
        /// Code is an int, and the text returns as a BSTR mapped to string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MsgToText([In] int Code);
    }
}
