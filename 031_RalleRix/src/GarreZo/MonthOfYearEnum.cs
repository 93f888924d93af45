/*
 * Numbers January to December as 1 to 12, matching DateTime.Month, so casts need no offset.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("CD86F583-A054-4A7A-9CAE-6D63B420A3F3")]
    public enum MonthOfYearEnum
   {
      moyJanuary = 1,
      moyFebruary,
      moyMarch,
      moyApril,
      moyMay,
      moyJune,
      moyJuly,
      moyAugust,
      moySeptember,
      moyOctober,
      moyNovember,
      moyDecember
   }
}
