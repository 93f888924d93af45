using System;

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>ISyncActionClass</c> manages a synchronous action which can be performed with a progress dialog.
  /// </summary>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("AE1C5A85-36FE-441C-A44B-6E63712CD0E3")]
  public class ISyncActionClass : _ISyncAction, ISyncAction {
    /// <summary>
    /// Executes your synchronous action.
    /// </summary>
    /// <param name="Progress">Progress interface of the progress dialog.</param>
    /// <returns>Returns <c>True</c> to the caller if the invocation was successful, or <c>False</c> if the call has failed.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809344)]
    public virtual extern Boolean Execute([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref IProgress Progress);
      [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
  }
}
