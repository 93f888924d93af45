/*
 * Holds ten single-byte classification fields in a fixed order. Because every member is a byte,
 * the struct takes exactly 10 bytes with no padding.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct PANOSE
    {
        public byte bFamilyType;
        public byte bSerifStyle;
        public byte bWeight;
        public byte bProportion;
        public byte bContrast;
        public byte bStrokeVariation;
        public byte bArmStyle;
        public byte bLetterform;
        public byte bMidline;
        public byte bXHeight;
    }
}
