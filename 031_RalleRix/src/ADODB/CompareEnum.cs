/*
 * Comparison results 0 to 4, from less-than (0) up to not-comparable (4).
 */
namespace ADODB
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("00000545-0000-0010-8000-00AA006D2EA4")]
    public enum CompareEnum
    {
        adCompareEqual = 1,
        adCompareGreaterThan = 2,
        adCompareLessThan = 0,
        adCompareNotComparable = 4,
        adCompareNotEqual = 3
    }
}
