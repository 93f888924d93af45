/*
 * Wraps an unmanaged component that serves both as a value expression and as a condition
 * expression, and can also be stored as XML. Both roles define Evaluate and ShowEditor with the
 * same parameters, so the value role is public and the condition role is bound explicitly. This is
 * the reverse of the expression wrapper. The reference type the caller holds decides which
 * behaviour runs.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface has no members of its own; it joins four interfaces, with XMLSerialize as the
    /// default member.
    /// </summary>
    [ComImport, CoClass(typeof(CGetQueryValueClass)), DefaultMember("XMLSerialize"), Guid("FA1DAC65-B9DC-428B-9F33-912707ED0C26")]
    public interface CGetQueryValue : _CGetQueryValue, LormeVio._IXMLSerializable, EvmeVio._IExpression, EvmeVio._IExpressionCondition
    {
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("BF2B00AD-4313-40D6-8E2D-6D26926F713E")]
    public class CGetQueryValueClass : CGetQueryValue
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Through a class or interface reference, Evaluate(Section) returns a VARIANT unpacked
        /// into a boxed object. Callers must test its runtime type before using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);

        /// <summary>
        /// Reached only by casting to EvmeVio._IExpressionCondition. Example:
        /// ((EvmeVio._IExpressionCondition)q).Evaluate(s) returns the enum, while q.Evaluate(s)
        /// returns the object above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern EvmeVio.EvaluationResultEnum EvmeVio._IExpressionCondition.Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// An explicit form is needed because the public ShowEditor above already uses this exact
        /// parameter list.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern bool EvmeVio._IExpressionCondition.ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);
    }
}
