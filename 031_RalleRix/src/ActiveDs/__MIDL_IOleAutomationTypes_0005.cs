/*
 * Overlays two pointers and an int at offset zero, so writing any one field changes the others.
 */
using System;
using System.Runtime.InteropServices;

namespace ActiveDs
{
    [StructLayout(LayoutKind.Explicit)]
    public struct __MIDL_IOleAutomationTypes_0005
    {
        [FieldOffset(0)] public IntPtr lptdesc;
        [FieldOffset(0)] public IntPtr lpadesc;
        [FieldOffset(0)] public int hreftype;
    }
}
