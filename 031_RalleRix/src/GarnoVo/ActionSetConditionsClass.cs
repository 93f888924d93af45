/*
 * Gives .NET a wrapper for the COM control identified by the Guid below, exposing it as a
 * CallaZo._IWizardPage. The extern InternalCall members have no managed body: each call goes
 * straight to the COM object, which owns all page state. The trailing null character in
 * ComSourceInterfaces ends the list of event source interfaces, which here holds just one. .NET
 * handlers reach its events via __ActionSetConditions_Event.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [Guid("E4C90940-BB50-4F71-940E-24B75C7844E3")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ComSourceInterfaces("GarnoVo.__ActionSetConditions\0")]
    public class ActionSetConditionsClass : _ActionSetConditions, ActionSetConditions, __ActionSetConditions_Event, CallaZo._IWizardPage
    {
        #region "I_WIZARD_IMPL"

        /// <summary>
        /// The wizard and the property set are passed by reference as COM interface pointers, so
        /// the control may hand back different objects in either argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref CallaZo._IWizard Wizard, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();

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
