/*
 * Wraps a COM class for one server record. Calls on the wrapper are dispatched to the COM object
 * by the DispIds below. It covers persisting, task retrieval, error counting, service control and
 * notification.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("32F6B2B8-0412-471E-BF50-0ED55F888B92"), ComImport]
   public class CServerClass : _CServer, CServer
   {
      [DispId(0x60030006)]
      public virtual extern void Save();
      [DispId(0x60030008)]
      public virtual extern void RetrieveTasks();
      [DispId(0x60030009)]
      public virtual extern void UpdateLastErrorCheck();
      /// <summary>
      /// The BSTR result is converted to a managed string by the interop marshaler.
      /// </summary>
      [return: MarshalAs(UnmanagedType.BStr)]
      [DispId(0x6003000a)]
      public virtual extern string GetServiceStatusString();
      /// <summary>
      /// A result of 0 maps to ssUnknown.
      /// </summary>
      [DispId(0x6003000b)]
      public virtual extern ServiceStatusEnum GetServiceStatus();
      [DispId(0x6003000c)]
      public virtual extern void StartService();
      [DispId(0x6003000d)]
      public virtual extern void StopService();
      [DispId(0x6003000e)]
      public virtual extern int RetrieveErrorCount();
      /// <summary>
      /// ServerName may be omitted from C#, and the declared default is then sent as a BSTR.
      /// </summary>
      [DispId(0x6003000f)]
      public virtual extern bool Notify([MarshalAs(UnmanagedType.BStr), In] string ServerName = "");
   }
}
