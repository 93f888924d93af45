/*
 * Selects which scroll bars show: vbBoth (3) is vbHorizontal (1) plus vbVertical (2).
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4C5-FAC9-11CF-8425-00A0C9110056")]
    public enum ScrollBarConstants
    {
        vbBoth = 3,
        vbHorizontal = 1,
        vbSBNone = 0,
        vbVertical = 2
    }
}
