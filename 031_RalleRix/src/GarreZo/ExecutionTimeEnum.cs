/*
 * Values 0 to 2, with a specific time as the default 0.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("94FC2E70-AF7A-4B35-8946-769A6D050EE8")]
    public enum ExecutionTimeEnum
   {
      etSpecificTime,
      etEveryNMinute,
      etEveryNHour
   }
}
