/*
 * Four choices numbered 0 to 3, with vbUseSystem at 0.
 */
using System;
using System.Runtime.InteropServices;

namespace VBA
{
    public enum VbFirstWeekOfYear
    {
        vbUseSystem = 0,
        vbFirstJan1 = 1,
        vbFirstFourDays = 2,
        vbFirstFullWeek = 3,
    }
}
