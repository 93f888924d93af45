/*
 * Four ints, Left, Top, Right and Bottom, for 16 bytes. Nothing requires Right to be at least
 * Left.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct RECT
    {
        public int Left;
        public int Top;
        public int Right;
        public int Bottom;
    }
}
