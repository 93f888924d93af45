/*
 * Declares a COM window-subclassing service. A caller passes an ISubclass implementation and a
 * window handle to Subclass, and then receives messages through ISubclass.WindowProc.
 * CallOldWindowProc takes the same four message arguments, and UnSubclass takes the same pair of
 * arguments as Subclass. Handles and message arguments travel as 32-bit ints.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace PelbeVan
{
    [Guid("ED871383-43F7-40CD-AAA7-D728EA34B0AE")]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [ComImport]
    public interface GSubclass___v0
    {
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object Subclass([MarshalAs(UnmanagedType.Interface)][In][Out] ref ISubclass ObjSubclass, [In] int hwnd);

        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        object UnSubclass([MarshalAs(UnmanagedType.Interface)][In][Out] ref ISubclass ObjSubclass, [In] int hwnd);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        int CallOldWindowProc([In] int hwnd, [In] int uMsg, [In] int wParam, [In] int lParam);

        /// <summary>
        /// The results are 16-bit shorts, so a half that holds 0xFFFF reads as -1 rather than
        /// 65535.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        short LoWord([In][Out] ref int DWord);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        short HiWord([In][Out] ref int DWord);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        string MsgToText([In] int Code);
    }

    [Guid("79720FF6-E947-4BB9-A129-C0089FB2B645")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ISubclass
    {
        /// <summary>
        /// Implementers must assign OldWindowProc on every path, as C# requires for out parameters.
        /// Result is passed by reference, so the value written to it reaches the caller.
        /// </summary>
        [DispId(1610809344)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void WindowProc([MarshalAs(UnmanagedType.U4)][In] int hwnd, [MarshalAs(UnmanagedType.U4)][In] int uMsg, [MarshalAs(UnmanagedType.U4)][In] int wParam, [MarshalAs(UnmanagedType.U4)][In] int lParam, [In][Out][ComAliasName("System.IntPtr")] ref IntPtr Result, [ComAliasName("System.Boolean")][Out] out bool OldWindowProc);
    }
}
