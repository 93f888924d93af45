/*
 * Wraps a COM sync action. Execute reports through a progress object passed by reference, and a
 * bool result tells the caller whether it succeeded.
 */
using System;
using System.Runtime.InteropServices;
namespace GarreZo
{
   [ClassInterface(ClassInterfaceType.None), Guid("69F681F8-FB8C-476C-B794-744BF8F921E8"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
   public class CUpdateSystemTasksClass : _CUpdateSystemTasks, CUpdateSystemTasks, LormeVio._ISyncAction
   {
      /// <summary>
      /// Progress is in/out, so the COM side may hand back a different progress object.
      /// </summary>
      public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface)] [In, Out] ref LormeVio.IProgress Progress);
       [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
   }
}
