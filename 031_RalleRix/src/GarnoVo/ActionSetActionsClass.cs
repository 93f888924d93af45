/*
 * Wraps a COM control, located by the Guid below, so .NET code can use it as a wizard page through
 * the CallaZo._IWizardPage members. Every member is extern with InternalCall, so the runtime
 * forwards each call to the COM object, and the wrapper itself keeps no state.
 * ClassInterfaceType.None means callers reach the object only through the listed interfaces.
 * Events from the source interface named in ComSourceInterfaces surface through
 * __ActionSetActions_Event.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [Guid("96FAF4E7-D7F5-466E-B6D4-FB30AEF5867B")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("GarnoVo.__ActionSetActions\0")]
    public class ActionSetActionsClass : _ActionSetActions, ActionSetActions, __ActionSetActions_Event, CallaZo._IWizardPage
    {
        #region "I_WIZARD_IMPL"

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref CallaZo._IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();

        /// <summary>
        /// Both strings are marshaled as BSTRs in both directions, so whatever the control writes
        /// into them replaces the caller's values.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CanChangePage([In] CallaZo.PageChangeEnum Direction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetMinimumSize([In, Out] ref int Width, [In, Out] ref int Height);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CallaZo.ButtonStateEnum CancelEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CallaZo.ButtonStateEnum BackEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CallaZo.ButtonStateEnum NextEnabled();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern CallaZo.ButtonStateEnum FinishEnabled();
        #endregion
    }
}
