/*
 * Three bytes, blue, green and red, with no padding, for 3 bytes in all.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct RGBTRIPLE
    {
        public byte rgbtBlue;
        public byte rgbtGreen;
        public byte rgbtRed;
    }
}
