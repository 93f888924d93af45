/*
 * Four ints in order, lopnStyle, lopnWidthX, lopnWidthY and lopnColor, for 16 bytes in all.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LOGPEN
    {
        public int lopnStyle;
        public int lopnWidthX;
        public int lopnWidthY;
        public int lopnColor;
    }
}
