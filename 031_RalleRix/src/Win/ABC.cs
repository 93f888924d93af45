/*
 * Holds three int widths for a character, 12 bytes in sequential layout.
 */
namespace Win
{
    using System.Runtime.InteropServices;

    [StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct ABC
    {
        public int abcA;
        public int abcB;
        public int abcC;
    }
}
