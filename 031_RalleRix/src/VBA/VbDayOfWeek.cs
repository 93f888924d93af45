/*
 * Day numbers from vbSunday at 1 to vbSaturday at 7, with 0 reserved for vbUseSystemDayOfWeek.
 */
using System;
using System.Runtime.InteropServices;

namespace VBA
{
    public enum VbDayOfWeek
    {
        vbUseSystemDayOfWeek = 0,
        vbSunday = 1,
        vbMonday = 2,
        vbTuesday = 3,
        vbWednesday = 4,
        vbThursday = 5,
        vbFriday = 6,
        vbSaturday = 7,
    }
}
