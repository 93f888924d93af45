using System;

using PelbeVan;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio {
  /// <summary>
  /// <c>CVirtualTextClass</c> is the coclass of the virtual text control.
  /// This class also has the event interface it fires events from.
  /// </summary>
  [ComImport()]
  [ClassInterface(ClassInterfaceType.None)]
  [ComSourceInterfaces("LormeVio.__CVirtualText\0")]
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [Guid("FBE20DF2-510B-4027-A489-1C5D21BB6519")]
  public class CVirtualTextClass : _CVirtualText, CVirtualText, __CVirtualText_Event, _ISubclass {
    /// <summary>
    /// Starts this control instance by specifying the parent window to it.
    /// </summary>
    /// <param name="hWnd">Handle of the existing window in which this control will be contained.</param>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809347)]
    public virtual extern void Start([In] int hWnd);

    /// <summary>
    /// Terminates this control instance and releases all underlying resources.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    [DispId(1610809348)]
    public virtual extern void Terminate();

    /// <summary>
    /// Subclass window procedure.
    /// </summary>
    /// <param name="hWnd">Window receiving the message.</param>
    /// <param name="uMsg">The message being received.</param>
    /// <param name="wParam">Additional information, which depends on message.</param>
    /// <param name="lParam">Additional information, which depends on message.</param>
    /// <returns>The result of the message processing.</returns>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern int WindowProc([In] int hWnd, [In] int uMsg, [In] int wParam, [In] int lParam);
        public virtual extern event __CVirtualText_ChangeEventHandler Change;
  }
}
