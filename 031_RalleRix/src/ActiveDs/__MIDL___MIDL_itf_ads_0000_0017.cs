/*
 * Overlays a pointer, two ints and a long at offset zero, so the struct is eight bytes and writing
 * one field changes the others.
 */
using System;
using System.Runtime.InteropServices;

namespace ActiveDs
{
    [StructLayout(LayoutKind.Explicit)]
    public struct __MIDL___MIDL_itf_ads_0000_0017
    {
        [FieldOffset(0)] public IntPtr DNString;
        [FieldOffset(0)] public int Boolean;
        [FieldOffset(0)] public int Integer;
        [FieldOffset(0)] public long LargeInteger;
    }
}
