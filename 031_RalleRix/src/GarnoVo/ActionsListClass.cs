/*
 * Provides a COM interop wrapper, keyed by the Guid below, for a control that acts as a wizard
 * page through CallaZo._IWizardPage. The runtime routes calls to the extern InternalCall methods
 * to the COM object, so behaviour and state live entirely on the COM side. Handlers attached
 * through __ActionsList_Event receive events from the source interface named in
 * ComSourceInterfaces.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [ComSourceInterfaces("GarnoVo.__ActionsList\0")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("28AF0E0D-F007-471D-ABCC-E5FF5335E82F")]
    [ClassInterface(ClassInterfaceType.None)]
    public class ActionsListClass : _ActionsList, ActionsList, __ActionsList_Event, CallaZo._IWizardPage
    {
        #region "I_WIZARD_IMPL"
        /// <summary>
        /// Wizard and Properties are COM interface pointers passed by reference in both directions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref CallaZo._IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);

        /// <summary>
        /// Direction is passed in only and is never written back; the answer comes from the
        /// control.
        /// </summary>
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
