/*
 * Values 0 to 3, with rtDaily as the default 0.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [Guid("CB1FF5E8-FE50-4A7E-815D-992EE05D9B2D")]
    public enum RecurrenceTypeEnum
   {
      rtDaily,
      rtWeekly,
      rtMonthly,
      rtYearly
   }
}
