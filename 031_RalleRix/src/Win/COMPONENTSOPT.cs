/*
 * Holds three consecutive ints, 12 bytes in all: dwSize, fEnableComponents and fActiveDesktop.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct COMPONENTSOPT
    {
        public int dwSize;
        public int fEnableComponents;
        public int fActiveDesktop;
    }
}
