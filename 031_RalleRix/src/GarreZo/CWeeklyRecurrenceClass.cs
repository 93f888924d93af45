/*
 * Wraps a COM weekly recurrence. It computes the next run from the last run and the scheduled
 * time, and stores its settings in an XML element passed by reference.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("C5E6FB19-8D17-4C02-9D72-C09E111BDC5F")]
   public class CWeeklyRecurrenceClass : _CWeeklyRecurrence, CWeeklyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
   {
      public virtual extern DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
      public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
   }
}
