/*
 * Wraps a COM class that keeps a next-run time. CalculateNextRun takes no input and returns
 * nothing, so its effect can only show through object state such as the read-only NextRun. It can
 * clone itself and round-trip through XML like the recurrence classes.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("A50922B9-1A7B-4270-895C-1C0B8431E53C"), ComImport]
   public class CRecurrenceManagerClass : _CRecurrenceManager, CRecurrenceManager, LormeVio._IXMLSerializable
   {
      [DispId(0x60030009)]
      public virtual extern void CalculateNextRun();
      /// <summary>
      /// The clone comes back as a COM interface pointer typed as CRecurrenceManager.
      /// </summary>
      [return: MarshalAs(UnmanagedType.Interface)]
      [DispId(0x6003000a)]
      public virtual extern CRecurrenceManager GetClone();
      public virtual extern System.DateTime NextRun { get; }
      [return: MarshalAs(UnmanagedType.Interface)]
      public virtual extern MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
      public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface)] [In, Out] ref MSXML2.IXMLDOMElement Element);
   }
}
