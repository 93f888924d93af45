/*
 * Declares the dual COM interface of a collection of CAutoTask items that can load itself with
 * filters, by server or by name. Items are read through an object-keyed indexer and Count, or with
 * foreach through the new-enum member.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace GarreZo
{
   [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("B691931F-96DC-4541-9965-D84361C50FF3")]
   public interface _CAutoTasks : IEnumerable
   {
      /// <summary>
      /// Index is an object, so the COM side decides whether it is a position or a key.
      /// </summary>
      global::GarreZo.CAutoTask this[object Index] { get; }
      /// <summary>
      /// It reuses the standard new-enum DispId -4 and hides IEnumerable.GetEnumerator with new, so
      /// foreach binds to this marshaled enumerator.
      /// </summary>
      [TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(-4)]
      [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
      new IEnumerator GetEnumerator();
      int Count { get; }
      [DispId(0x60030003)]
      void Add([MarshalAs(UnmanagedType.Interface), In] CAutoTask Item);
      [DispId(0x60030004)]
      void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
      [DispId(0x60030005)]
      void Clear();
      [DispId(0x60030006)]
      void Display([In, MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [In, Optional, MarshalAs(UnmanagedType.Interface)] BelraRen._IDesignerObject DesignerObject);
      /// <summary>
      /// Every parameter has a default, so Load() with no arguments uses ID -1 and asks for user
      /// and data-object info.
      /// </summary>
      [DispId(0x60030007)]
      bool Load([In] int ID = -1, [In] bool LoadAllPersonals = false, [In, MarshalAs(UnmanagedType.BStr)] string DataObjectID = "", [In] bool BOTasksOnly = false, [In] bool ExecuteAccessRequired = false, [In] bool RetrieveUserInfo = true, [In] bool RetrieveDataObjectInfo = true);
      [DispId(0x60030008)]
      bool LoadServerTasks([In] int ServerID);
      /// <summary>
      /// IsAutomationManagerTask is Optional with no default value, so a C# caller that omits it
      /// sends false.
      /// </summary>
      [DispId(0x60030009)]
      bool LoadTask([In, MarshalAs(UnmanagedType.BStr)] string TaskName, [Optional, In] bool IsAutomationManagerTask);
      /// <summary>
      /// Delete takes the task object and returns a bool, while Remove takes an index and returns
      /// nothing.
      /// </summary>
      [DispId(0x6003000a)]
      bool Delete([MarshalAs(UnmanagedType.Interface), In] CAutoTask Task);
   }
}
