/*
 * Declares the runtime-callable wrapper for a COM control with the Guid below, used as a page in a
 * CallaZo wizard. TypeLibTypeFlags.FControl marks the type as a control in its type library. No
 * member has a managed body; every call passes through to the COM object, and its events arrive
 * via __ActionSetDetails_Event.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [ComSourceInterfaces("GarnoVo.__ActionSetDetails\0")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("CFA59F63-D01D-4D50-8982-4B82EF7EDE6B")]
    [ClassInterface(ClassInterfaceType.None)]
    public class ActionSetDetailsClass : _ActionSetDetails, ActionSetDetails, __ActionSetDetails_Event, CallaZo._IWizardPage
    {
        #region "I_WIZARD_IMPL"
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref CallaZo._IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetNextPage([In, Out, MarshalAs(UnmanagedType.BStr)] ref string ProgID, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Assembly);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CanChangePage([In] CallaZo.PageChangeEnum Direction);

        /// <summary>
        /// Width and Height go in and come back out, so the control may read the caller's starting
        /// values and replace them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetMinimumSize([In, Out] ref int Width, [In, Out] ref int Height);

        /// <summary>
        /// This and the three following button queries each return a CallaZo.ButtonStateEnum value
        /// chosen by the control.
        /// </summary>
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
