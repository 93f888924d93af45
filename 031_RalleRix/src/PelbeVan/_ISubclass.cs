/*
 * Declares the COM callback interface that a subclass handler implements. WindowProc receives
 * hWnd, uMsg, wParam and lParam as 32-bit ints and returns an int.
 */
namespace PelbeVan
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType((short) 0x10d0), Guid("6793C81B-A66D-46D6-9F27-0D15E3C7613B"), ComImport]
    public interface _ISubclass
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
    }
}
