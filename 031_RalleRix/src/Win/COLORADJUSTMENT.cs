/*
 * Mirrors a native color adjustment record as twelve consecutive 16-bit fields, 24 bytes in all.
 * The declared order must be kept, because marshaling copies the fields by position.
 */
using System;
using System.Runtime.InteropServices;

namespace Win
{
    [StructLayout(LayoutKind.Sequential)]
    public struct COLORADJUSTMENT
    {
        public short caSize;
        public short caFlags;
        public short caIlluminantIndex;
        public short caRedGamma;
        public short caGreenGamma;
        public short caBlueGamma;
        public short caReferenceBlack;
        public short caReferenceWhite;
        public short caContrast;
        public short caBrightness;
        public short caColorfulness;
        public short caRedGreenTint;
    }
}
