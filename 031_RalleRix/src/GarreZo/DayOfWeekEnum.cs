/*
 * Numbers Sunday to Saturday as 1 to 7, then 8 to 10 for the day, weekday and weekend-day choices.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("4F80EDE4-3770-4F12-BC3A-35E50CF858CC")]
    public enum DayOfWeekEnum
   {
      dowSunday = 1,
      dowMonday,
      dowTuesday,
      dowWednesday,
      dowThursday,
      dowFriday,
      dowSaturday,
      dowDay,
      dowWeekDay,
      dowWeekendDay
   }
}
