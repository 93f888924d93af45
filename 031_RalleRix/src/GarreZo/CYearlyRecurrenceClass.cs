/*
 * Wraps a COM yearly recurrence. It computes the next run from the last and scheduled times, and
 * serializes to an XML element passed by reference.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), Guid("F00A74D4-1334-483E-9E38-3A3CCB19B03A"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
   public class CYearlyRecurrenceClass : _CYearlyRecurrence, CYearlyRecurrence, _IRecurrence, LormeVio._IXMLSerializable
   {
      public virtual extern DateTime CalculateNextRun([In] DateTime LastRun, [In] DateTime ScheduledTime);
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
      public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
   }
}
