/*
 * Declares a COM interface whose object persists through MSXML elements, evaluates itself for a
 * designer object with an optional property set and section, and shows an editor over a property
 * set. There is no Execute member; Evaluate takes its place and returns a result enum.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace GarnoVo
{
    [ComImport, Guid("6CF4565D-3202-5914-AAD6-CE255C331F26"), TypeLibType(4304)]
    public interface _CEvalAction
    {
        /// <summary>
        /// MethodCodeType.Runtime, together with InternalCall, states that the runtime supplies the
        /// body, here the COM call stub.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// DesignerObject and Properties are in/out references, so the callee may replace them.
        /// Section is input only and may be omitted. The result is a BelraRen.EvaluationResultEnum.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        BelraRen.EvaluationResultEnum Evaluate([In][Out][MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDesignerObject DesignerObject, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section);
        /// <summary>
        /// This ShowEditor takes only the property set, by reference, and the call may swap it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties);
    }
}
