/*
 * Wraps an unmanaged expression component that implements several evaluation interfaces at once.
 * These include a condition result, a raw value result, SQL text parsing, XML storage and
 * designer-object evaluation. Members that share a name and parameters but differ in return type
 * cannot both be public in C#, so one of each pair is bound as an explicit interface
 * implementation. The member a caller gets therefore depends on the static type of the reference
 * used.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// The interface has no members of its own; it joins seven interfaces, and XMLSerialize is its
    /// default member.
    /// </summary>
    [ComImport, Guid("A46294F6-B7EB-4616-8E4C-79505276C266"), CoClass(typeof(CExpressionClass)), DefaultMember("XMLSerialize")]
    public interface CExpression : _CExpression, EvmeVio._IExpressionCondition, EvmeVio._IExpression, LormeVio._IXMLSerializable, EvmeVio._ISQLExpression, EvmeVio._IContext, BelraRen._ICondition
    {
    }

    /// <summary>
    /// All extern methods below run inside the COM object; the class holds no managed state.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("7822AE8C-D9AA-47E0-B9C1-DA3C02E64B9D")]
    public class CExpressionClass : CExpression
    {
        /// <summary>
        /// Calling Evaluate(Section) through a CExpressionClass reference returns this enum result.
        /// The value-returning overload with the same parameter is reachable only by casting to
        /// EvmeVio._IExpression.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern EvmeVio.EvaluationResultEnum Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);

        /// <summary>
        /// The VARIANT result, marked by MarshalAs Struct, is unpacked into a boxed object, so
        /// callers must check its runtime type. Example:
        /// ((EvmeVio._IExpression)expr).Evaluate(section) reaches this member, while
        /// expr.Evaluate(section) does not.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        extern object EvmeVio._IExpression.Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);

        /// <summary>
        /// This explicit form keeps the _IExpression editor apart from the public ShowEditor, which
        /// takes the same two parameters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern bool EvmeVio._IExpression.ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// The BSTR result arrives as a managed string. Section and Properties may be omitted as
        /// null dispatch pointers. InvalidParse starts as false if omitted and is in/out, so the
        /// component can set it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ParseSQLExpression([In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section, [In][Out][Optional][DefaultParameterValue(false)] ref bool InvalidParse, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);

        /// <summary>
        /// This overload is told apart by its by-ref DesignerObject and returns the BelraRen enum,
        /// not the EvmeVio one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern BelraRen.EvaluationResultEnum Evaluate([In][Out][MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDesignerObject DesignerObject, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] EvmeVio.ISection Section);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor([In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref LormeVio.CProperties Properties);
    }
}
