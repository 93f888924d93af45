/*
 * Three ints in order, lbStyle, lbColor and lbHatch, for 12 bytes in all.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LOGBRUSH
    {
        public int lbStyle;
        public int lbColor;
        public int lbHatch;
    }
}
