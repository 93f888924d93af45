using System;

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>IProgressClass</c> manages an action that is synchronous and displays progress to the user in a progress dialog.
  /// </summary>
  /// <remarks>
  /// Before you call the <c>Display</c> method, you should create your <c>ISyncAction</c> code logic.
  /// </remarks>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("F34780AF-974D-49D0-BD8D-A19E744779FE")]
  public class IProgressClass : _IProgress, IProgress {
    /// <summary>
    /// Invokes the action and displays the progress dialog.
    /// </summary>
    /// <param name="Action">Action to perform.</param>
    /// <param name="Modal">Tells whether the dialog is modal or nonmodal.</param>
    /// <returns>Returns <c>True</c> if the action returned <c>True</c>, <c>False</c> otherwise.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    public virtual extern bool Display([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref ISyncAction Action, [In] Boolean Modal = true);

    /// <summary>
    /// Unloads a currently active modal or nonmodal dialog before it completes.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    public virtual extern void Unload();
      public virtual extern int Value { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public virtual extern string Status { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
      public virtual extern string Caption { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
  }
}
