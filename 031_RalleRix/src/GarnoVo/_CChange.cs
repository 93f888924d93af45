/*
 * Declares the COM interface _CChange, an action object that persists through MSXML elements,
 * executes with a CProperties set and offers an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    /// <summary>
    /// Each method is bound by its vtable position, not by name, so members must stay in this order
    /// to match the native interface.
    /// </summary>
    [ComImport, Guid("E916DB06-22AB-5AA5-879F-52D574AECDF5"), TypeLibType(4304)]
    public interface _CChange
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// XMLDeserialize has no return value, but Element is still in/out, so the native side may
        /// replace it during the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }
}
