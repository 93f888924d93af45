/*
 * Declares a dual COM interface for a single conditional expression: two calls move its state
 * through an MSXML element and a third evaluates it against a section. No logic runs in .NET; each
 * call is forwarded to the COM object behind the interface pointer.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    /// <summary>
    /// TypeLibType 4304 combines FDispatchable, FNonExtensible, FDual and FHidden. Because the
    /// interface is dual, its methods fill vtable slots in declaration order, so reordering them
    /// would send calls to the wrong slots.
    /// </summary>
    [ComImport, Guid("60E6D84B-9285-5109-A005-ADE321FE0FC2"), TypeLibType(4304)]
    public interface _CConditionalExpression
    {
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// Gives its outcome twice: as the returned enum and through Result. Result is a VARIANT
        /// passed in and out, so the caller's variable can be overwritten by the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        EvmeVio.EvaluationResultEnum Evaluate([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Result);
    }
}
