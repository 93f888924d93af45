/*
 * Has the same 16-byte layout as RECT but is declared as a separate type.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct RECTL
    {
        public int Left;
        public int Top;
        public int Right;
        public int Bottom;
    }
}
