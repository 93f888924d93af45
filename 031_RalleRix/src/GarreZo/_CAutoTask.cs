/*
 * Declares the dual COM interface of an automated task, carrying identity, ownership, categories,
 * a recurrence manager and parsed names. Its methods clone or merge tasks, refresh derived info,
 * save, delete and execute against a designer object. They also round-trip the task through XML or
 * a file. Members without a DispId take their dispatch ids from declaration order in the type
 * library.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace GarreZo
{
   /// <summary>
   /// FDual lets callers bind through IDispatch or the vtable. FNonExtensible means late-bound
   /// callers cannot add members at run time.
   /// </summary>
   [ComImport, Guid("B544CB8C-EE84-4881-A894-FC810EA82CC5"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden)]
   public interface _CAutoTask
   {
      string ParsedDescription { get; }
      string DataObjectName { get; }
      /// <summary>
      /// ID and Owner are the only settable properties; the rest are read-only to callers.
      /// </summary>
      int ID { get; set; }
      string Guid { get; }
      string NameXml { get; }
      bool System { get; }
      string DataObjectID { get; }
      global::RalleRix.CCategories Categories { get; }
      string Owner { get; set; }
      [DispId(0x60030026)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CAutoTask GetClone();
      [DispId(0x60030027)]
      void CopyToAutoTask([MarshalAs(UnmanagedType.Interface), In] CAutoTask AutoTask);
      /// <summary>
      /// Both flags default to true, so a bare call asks for user and data-object info as well.
      /// </summary>
      [DispId(0x60030028)]
      [return: MarshalAs(UnmanagedType.Interface)]
      CAutoTask MergeAutoTask([MarshalAs(UnmanagedType.Interface), In] CAutoTask AutoTask, [In] bool RetrieveUserInfo = true, [In] bool RetrieveDataObjectInfo = true);
      [DispId(0x60030029)]
      void UpdateSystemPermissions();
      [DispId(0x6003002a)]
      void UpdateDataObjectInfo();
      /// <summary>
      /// All three flags default to false, so a call with no arguments requests none of them.
      /// </summary>
      [DispId(0x6003002b)]
      void UpdateInfo([In] bool CreatedInfo = false, [In] bool UpdatedInfo = false, [In] bool OwnerInfo = false);
      [DispId(0x6003002c)]
      void Save();
      /// <summary>
      /// The error callback is optional and SetLastRun defaults to true. A caller that must not
      /// move the last-run time has to pass false explicitly. A bool result reports the outcome.
      /// </summary>
      [DispId(0x6003002d)]
      bool Execute([MarshalAs(UnmanagedType.Interface), In] BelraRen._IDesignerObject DesignerObject, [Optional, In, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] IAutoTaskErrorCallBack AutoTaskErrorCallBack, [In] bool SetLastRun = true);
      [DispId(0x6003002e)]
      void UpdateLastRun();
      [DispId(0x6003002f)]
      int GetRecordCount();
      /// <summary>
      /// LoadFromFile and LoadFromXML report failure through their bool result rather than by
      /// throwing.
      /// </summary>
      [DispId(0x6003003e)]
      bool LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string File);
      [DispId(0x6003003f)]
      bool LoadFromXML([In, MarshalAs(UnmanagedType.BStr)] string Contents);
      /// <summary>
      /// The returned BSTR is the text form that LoadFromXML accepts back.
      /// </summary>
      [DispId(0x60030040)]
      [return: MarshalAs(UnmanagedType.BStr)]
      string SaveToXML();
      /// <summary>
      /// The server list is a VBA.Collection, the same type CServers.NotifyServers takes.
      /// </summary>
      [return: MarshalAs(UnmanagedType.Interface)]
      [DispId(0x60030041)]
      VBA.Collection GetServerList();
      [DispId(0x60030042)]
      bool Delete();
      /// <summary>
      /// The task's name as shown in logs, its tags replaced.
      /// </summary>
      string ParsedName { [return: MarshalAs(UnmanagedType.BStr)] get; }
      /// <summary>
      /// The manager is exposed read-only, so a caller changes the schedule through the returned
      /// object rather than by swapping it.
      /// </summary>
      CRecurrenceManager RecurrenceManager { [return: MarshalAs(UnmanagedType.Interface)] get; }
   }
}
