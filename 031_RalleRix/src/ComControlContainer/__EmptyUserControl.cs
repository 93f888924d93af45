/*
 * Declares a dispatch-only event interface with one KeyDown member and a delegate of matching
 * signature.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ComControlContainer
{
    [ComImport]
    [Guid("89D6EDDB-9332-41A7-8B95-18766AAB7AFE")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface __EmptyUserControl
    {
        /// <summary>
        /// Calls go through IDispatch by DispId 1, so that number, not member order, selects the
        /// method.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [PreserveSig]
        void KeyDown([In][Out] ref short KeyCode, [In][Out] ref short Shift);
    }
    /// <summary>
    /// Both parameters pass by reference, so a handler's changes to KeyCode or Shift go back to the
    /// caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __EmptyUserControl_KeyDownEventHandler([In][Out] ref short KeyCode, [In][Out] ref short Shift);
}
