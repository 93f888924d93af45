/*
 * Names the raster operations that decide how source, destination and pattern pixels combine when
 * an image is copied.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4E8-FAC9-11CF-8425-00A0C9110056")]
    public enum RasterOpConstants
    {
        /// <summary>
        /// The hexadecimal codes must be kept exactly as written.
        /// </summary>
        vbDstInvert = 0x550009,
        vbMergeCopy = 0xc000ca,
        vbMergePaint = 0xbb0226,
        vbNotSrcCopy = 0x330008,
        vbNotSrcErase = 0x1100a6,
        vbPatCopy = 0xf00021,
        vbPatInvert = 0x5a0049,
        vbPatPaint = 0xfb0a09,
        vbSrcAnd = 0x8800c6,
        vbSrcCopy = 0xcc0020,
        vbSrcErase = 0x440328,
        vbSrcInvert = 0x660046,
        vbSrcPaint = 0xee0086
    }
}
