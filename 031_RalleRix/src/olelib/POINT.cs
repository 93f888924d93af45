/*
 * Sequential pair of 32-bit ints, x then y, eight bytes in all.
 */
using System;
using System.Runtime.InteropServices;

namespace olelib
{
    [StructLayout(LayoutKind.Sequential)]
    public struct POINT
    {
        public int x;
        public int y;
    }
}
