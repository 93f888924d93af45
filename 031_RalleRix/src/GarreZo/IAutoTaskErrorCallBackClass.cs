/*
 * Wraps a COM callback whose single method takes an error message as a BSTR.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("115A2B9D-F11E-4F21-8692-02BD5B39959F"), ComImport]
   public class IAutoTaskErrorCallBackClass : _IAutoTaskErrorCallBack, IAutoTaskErrorCallBack
   {
      [DispId(0x60030000)]
      public virtual extern void LogError([MarshalAs(UnmanagedType.BStr), In] string Message);
   }
}
