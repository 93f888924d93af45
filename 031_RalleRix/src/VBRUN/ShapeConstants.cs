/*
 * Numbers six outline shapes from 0 to 5; values are set explicitly because the listed order is
 * alphabetical.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4C6-FAC9-11CF-8425-00A0C9110056")]
    public enum ShapeConstants
    {
        vbShapeCircle = 3,
        vbShapeOval = 2,
        vbShapeRectangle = 0,
        vbShapeRoundedRectangle = 4,
        vbShapeRoundedSquare = 5,
        vbShapeSquare = 1
    }
}
