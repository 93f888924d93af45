/*
 * Lays out five ints, three inline CIEXYZ values of 12 bytes each, three gamma ints and a
 * 260-character filename buffer. All of them are copied by position.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct LOGCOLORSPACE
    {
        public int lcsSignature;
        public int lcsVersion;
        public int lcsSize;
        public int lcsCSType;
        public int lcsIntent;
        public CIEXYZ ciexyzRed;
        public CIEXYZ ciexyzGreen;
        public CIEXYZ ciexyzBlue;
        public int lcsGammaRed;
        public int lcsGammaGreen;
        public int lcsGammaBlue;
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 260)] public string lcsFilename;
    }
}
