/*
 * Uses the same header as LOGPALETTE but has 256 inline PALETTEENTRY slots, so its size is 4 + 256
 * × 4 = 1028 bytes.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LOGPALETTE256
    {
        public short palVersion;
        public short palNumEntries;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 256)] public PALETTEENTRY[] palPalEntry;
    }
}
