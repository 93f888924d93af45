/*
 * GUID-shaped struct: an int, two shorts and eight inline bytes, sixteen bytes in declared order.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [StructLayout(LayoutKind.Sequential)]
    public struct UUID
    {
        public int Data1;
        public short Data2;
        public short Data3;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 8)] public byte[] Data4;
    }
}
