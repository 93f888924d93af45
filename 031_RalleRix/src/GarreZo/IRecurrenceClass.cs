/*
 * Wraps a COM recurrence exposing only CalculateNextRun, the method the concrete recurrence
 * classes share.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("9589EAAB-4F55-4F21-A407-AF4CD1E203C5"), ComImport]
   public class IRecurrenceClass : _IRecurrence, IRecurrence
   {
      [DispId(0x60030000)]
      public virtual extern DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
   }
}
