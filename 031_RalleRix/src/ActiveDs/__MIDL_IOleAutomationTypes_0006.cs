/*
 * Overlays an int and a pointer at offset zero, so the two fields share storage.
 */
using System;
using System.Runtime.InteropServices;

namespace ActiveDs
{
    [StructLayout(LayoutKind.Explicit)]
    public struct __MIDL_IOleAutomationTypes_0006
    {
        [FieldOffset(0)] public int oInst;
        [FieldOffset(0)] public IntPtr lpvarValue;
    }
}
