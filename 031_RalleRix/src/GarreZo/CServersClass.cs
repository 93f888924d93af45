/*
 * Wraps a COM collection of CServer items that also loads, displays and notifies them. It
 * implements IEnumerable, so foreach over it walks the COM enumerator through the interop
 * marshaler.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), Guid("412A8CBA-AC21-43B9-876A-FD99F7F014CB"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
   public class CServersClass : _CServers, CServers, IEnumerable
   {
      /// <summary>
      /// DispId -4 is the standard COM new-enum slot. The custom marshaler turns the returned
      /// IEnumVARIANT into a .NET IEnumerator.
      /// </summary>
      [DispId(-4)]
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      public virtual extern IEnumerator GetEnumerator();
      [DispId(0x60030002)]
      public virtual extern void Add([MarshalAs(UnmanagedType.Interface), In] CServer Item);
      /// <summary>
      /// Index is marshaled as a VARIANT, so any value the COM side accepts as a key can be passed.
      /// Delete, by contrast, takes an int ID and reports success.
      /// </summary>
      [DispId(0x60030003)]
      public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
      [DispId(0x60030004)]
      public virtual extern void Clear();
      [DispId(0x60030005)]
      public virtual extern void Display();
      [DispId(0x60030006)]
      public virtual extern void Load();
      [DispId(0x60030007)]
      public virtual extern bool Delete([In] int ID);
      /// <summary>
      /// List crosses as a VBA.Collection interface pointer, not a .NET collection.
      /// </summary>
      [DispId(0x60030008)]
      public virtual extern void NotifyServers([MarshalAs(UnmanagedType.Interface), In] VBA.Collection List);
   }
}
