/*
 * Stores the color bytes blue first, then green, then red, then a reserved byte.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct RGBQUAD
    {
        public byte rgbBlue;
        public byte rgbGreen;
        public byte rgbRed;
        public byte rgbReserved;
    }
}
