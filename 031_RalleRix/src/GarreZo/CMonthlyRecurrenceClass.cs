/*
 * Declares a runtime-callable wrapper for a COM class, so each extern member is carried out by the
 * COM object registered under the class Guid and no body runs in managed code. Five helpers each
 * take a base date and return a date. They share CalculateNextRun with the other recurrence
 * classes and read or write their settings through an XML element.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), ComImport, Guid("C6B67A6D-E422-468E-85DC-81FC9F26EA3C"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
   public class CMonthlyRecurrenceClass : _CMonthlyRecurrence, CMonthlyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
   {
      /// <summary>
      /// DayOfWeekEnum starts at 1 for Sunday while System.DayOfWeek starts at 0, so a cast from
      /// one to the other needs an offset of one.
      /// </summary>
      [DispId(0x60030008)]
      public virtual extern DateTime GetRelativeDayOfWeek([In] DateTime BaseDate, [In] DayOfWeekEnum DayOfWeek, [In] RelativeDayEnum RelativeDay);
      [DispId(0x60030009)]
      public virtual extern DateTime GetRelativeDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);
      [DispId(0x6003000a)]
      public virtual extern DateTime GetRelativeWeekDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);
      [DispId(0x6003000b)]
      public virtual extern DateTime GetRelativeWeekendDay([In] DateTime BaseDate, [In] RelativeDayEnum RelativeDay);
      /// <summary>
      /// The signature enforces no range on SpecificDay; any int reaches the COM object.
      /// </summary>
      [DispId(0x6003000c)]
      public virtual extern DateTime GetSpecificDay([In] DateTime BaseDate, [In] int SpecificDay);
      public virtual extern DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
      /// <summary>
      /// Element is passed by reference in both directions, so the COM side may replace the
      /// caller's reference as well as return an element.
      /// </summary>
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
      public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
   }
}
