/*
 * A third COM interface with the same members as _ActionSetActions and _ActionSetConditions; only
 * its Guid and name differ from them.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    /// <summary>
    /// The Guid must match the component's interface ID, and the member order fixes the vtable
    /// layout.
    /// </summary>
    [ComImport, Guid("FDB8F2A0-2C3C-56BA-BCB8-19E332C35E61"), TypeLibType(4304)]
    public interface _ActionSetDetails
    {
        /// <summary>
        /// Passing by ref lets the callee hand back different wizard or properties objects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref CallaZo._IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Terminate();
        /// <summary>
        /// No return value; the caller reads ProgID and Assembly after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CanChangePage([In] CallaZo.PageChangeEnum Direction);
        /// <summary>
        /// Width and Height are in/out, so pass starting values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetMinimumSize([In, Out] ref int Width, [In, Out] ref int Height);
        [MethodImpl(MethodImplOptions.InternalCall)]
        CallaZo.ButtonStateEnum CancelEnabled();
        [MethodImpl(MethodImplOptions.InternalCall)]
        CallaZo.ButtonStateEnum BackEnabled();
        [MethodImpl(MethodImplOptions.InternalCall)]
        CallaZo.ButtonStateEnum NextEnabled();
        /// <summary>
        /// Like the other three button queries, returns a CallaZo.ButtonStateEnum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        CallaZo.ButtonStateEnum FinishEnabled();
    }
}
