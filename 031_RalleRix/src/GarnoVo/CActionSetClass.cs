/*
 * Wraps a creatable COM object, located by the Guid below, that groups conditions with two action
 * lists. The object also acts as a RalleRix._IAction, an XML-serializable object and an
 * EvmeVio._IContext. All members are extern InternalCall, so the runtime sends every call to the
 * COM object, which holds the Conditions, ActionsTrue and ActionsFalse values. FCanCreate lets the
 * wrapper be created with new.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport]
    [Guid("90B83AFD-4474-43D3-A2EA-3CD34FE9681B")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CActionSetClass : _CActionSet, CActionSet, RalleRix._IActionSet, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
        /// <summary>
        /// The getter and setter share one DispId, which is how COM late binding pairs them as a
        /// single property; each of the three properties has its own id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027074)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern BelraRen.CConditions get_Conditions();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027074)]
        public virtual extern void set_Conditions([In, Out, MarshalAs(UnmanagedType.Interface)] ref BelraRen.CConditions p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027073)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CActions get_ActionsTrue();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027073)]
        public virtual extern void set_ActionsTrue([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CActions p0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027072)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern RalleRix.CActions get_ActionsFalse();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1745027072)]
        public virtual extern void set_ActionsFalse([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CActions p0);

        /// <summary>
        /// This second setter takes any object and marshals it as an IDispatch pointer; it carries
        /// no DispId attribute of its own.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void set_Conditions([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object p0);

        /// <summary>
        /// Element goes in and out by reference, and an element is also returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        #region "EVENT_CALLBACK_IMPL"
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);

        /// <summary>
        /// AutoCompleted defaults to false when omitted, and IDispatchConstant marks the default of
        /// Properties as an IDispatch constant, so late-bound callers may leave both out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
        #endregion
    }

}
