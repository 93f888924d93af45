/*
 * Holds the version and count shorts, followed by exactly one inline PALETTEENTRY, for 8 bytes in
 * all.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LOGPALETTE
    {
        public short palVersion;
        public short palNumEntries;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst = 1)] public PALETTEENTRY[] palPalEntry;
    }
}
