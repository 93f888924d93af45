/*
 * Codes for the basic variant types, 0 to 8, from empty and null through string; these fixed
 * values must not be renumbered.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("AD4EF4CE-FAC9-11CF-8425-00A0C9110056")]
    public enum VariantTypeConstants
    {
        vbVCurrency = 6,
        vbVDate = 7,
        vbVDouble = 5,
        vbVEmpty = 0,
        vbVInteger = 2,
        vbVLong = 3,
        vbVNull = 1,
        vbVSingle = 4,
        vbVString = 8
    }
}
