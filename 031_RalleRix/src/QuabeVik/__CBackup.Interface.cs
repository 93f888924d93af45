/*
 * Declares an IDispatch interface with six methods, each sharing its name with one of the six
 * events in __CBackup_Event.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime;
using System.Collections;
using System.Windows.Forms;
using System.Runtime.InteropServices.ComTypes;

namespace QuabeVik
{
    /// <summary>
    /// Because the interface is IDispatch-only, calls are made by DispId rather than by vtable
    /// slot, so ids 1 to 6 must keep matching the component, while member order may change.
    /// </summary>
    [ComImport, Guid("F250319C-7F36-4D87-9E24-947431973EED"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CBackup
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void UpdateProgress(int param0, string param1);
        /// <summary>
        /// param3 is passed by reference, so the implementing side can set the message box result
        /// and the caller reads it after the call; SelectFolder's param1 works the same way for its
        /// string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ShowMessage(string param0, VBA.VbMsgBoxStyle param1, string param2, ref VBA.VbMsgBoxResult param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void DatabaseCorruptionFound();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void RequestAdditionalFiles(ref VBA.Collection param0, string param1, object param2, object param3);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void RestoreAdditionalFiles(string param0, string param1, string param2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void SelectFolder(string param0, ref string param1);
    }
}
