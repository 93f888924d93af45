/*
 * Bit masks for modifier keys; combine them with OR, so Shift plus Ctrl gives 3.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4C2-FAC9-11CF-8425-00A0C9110056")]
    public enum ShiftConstants
    {
        vbAltMask = 4,
        vbCtrlMask = 2,
        vbShiftMask = 1
    }
}
