/*
 * Declares the interop wrapper for a creatable COM object, keyed by the Guid below, that is a
 * RalleRix._IAction, an EvmeVio._IContext and XML-serializable. Each extern InternalCall member
 * forwards to the COM object, which keeps all state.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("9A9506D4-AB06-4E73-915A-6D3C679B47F7")]
    public class CBackupClass : _CBackup, CBackup, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
        /// <summary>
        /// Element travels by reference both ways, and the call also returns an element.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        #region "EVENT_CALLBACK_IMPL"
        /// <summary>
        /// The bool result comes from the COM object; Properties is not written back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);

        #endregion
    }

}
