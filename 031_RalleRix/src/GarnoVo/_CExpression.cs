/*
 * Declares the COM interface _CExpression, which combines two calling shapes. One works on an
 * EvmeVio section and section collection, the other on a BelraRen designer object with a property
 * set. It also returns a string from ParseSQLExpression and persists through MSXML elements.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace GarnoVo
{
    [ComImport, Guid("75B2455A-DAD1-5623-BCB7-DCCA225EB57F"), TypeLibType(4304)]
    public interface _CExpression
    {
        /// <summary>
        /// This Evaluate returns EvmeVio.EvaluationResultEnum. The later overload returns the
        /// BelraRen enum of the same name, so the two results are distinct types and need separate
        /// handling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        EvmeVio.EvaluationResultEnum Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// This editor overload works against a section and its collection, both passed in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The text comes back as a BSTR. InvalidParse defaults to false and is written back, so a
        /// flag arrives alongside the string. All three arguments may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ParseSQLExpression([In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section, [In][Out][Optional][DefaultParameterValue(false)] ref bool InvalidParse, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
        /// <summary>
        /// C# overloading works here because each declaration gets its own vtable slot by position.
        /// Moving this overload above the first one would swap their slots.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        BelraRen.EvaluationResultEnum Evaluate([In][Out][MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDesignerObject DesignerObject, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section);
        /// <summary>
        /// This overload takes only the property set, as an in/out reference that the callee may
        /// replace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties);
    }
}
