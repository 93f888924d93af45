/*
 * Gives managed code a typed view of an unmanaged component that serializes itself to XML,
 * evaluates itself against a designer object, and opens an editor. Because of its CoClass
 * attribute, writing new CEvalAction() creates a CEvalActionClass. Each extern method has no
 * managed body, so the runtime forwards every call to the COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface declares no members of its own; its methods come from the four interfaces it
    /// joins. DefaultMember lets late-bound default access resolve to XMLSerialize.
    /// </summary>
    [ComImport, DefaultMember("XMLSerialize"), CoClass(typeof(CEvalActionClass)), Guid("D8C2A617-2BD6-4052-9C7B-7FB3CAB7A209")]
    public interface CEvalAction : _CEvalAction, LormeVio._IXMLSerializable, EvmeVio._IContext, BelraRen._ICondition
    {
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("6C72F9B1-64EC-4E51-A67B-8A4FE4A62C93")]
    public class CEvalActionClass : CEvalAction
    {
        /// <summary>
        /// Element is passed by reference in both directions, so the component may replace the
        /// caller's element as well as return one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// DesignerObject and Properties are by-ref in/out, so the caller's variables can change.
        /// IDispatchConstant makes an omitted Properties or Section arrive as a null dispatch
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern BelraRen.EvaluationResultEnum Evaluate([In][Out][MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDesignerObject DesignerObject, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section);

        /// <summary>
        /// The bool comes straight from the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties);
    }
}
