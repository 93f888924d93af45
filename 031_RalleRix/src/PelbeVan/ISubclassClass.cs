/*
 * Declares a COM class that implements _ISubclass with two WindowProc overloads. The four-int form
 * matches _ISubclass and returns an int, while the six-argument form returns nothing and hands
 * back Result by reference and OldWindowProc as an out flag.
 */
namespace PelbeVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("26D79B27-00C1-4140-89CD-AED0AE7D354C"), ComImport, TypeLibType((short) 2)]
    public class ISubclassClass : _ISubclass, ISubclass
    {
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
        [DispId(1610809344), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WindowProc([In] int hwnd, [In] int uMsg, [In] int wParam, [In] int lParam, [In, Out] ref IntPtr Result, out bool OldWindowProc);
    }
}
