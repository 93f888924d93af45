/*
 * Declares the COM interface _CCancel for an action that saves and loads its state as MSXML
 * elements, runs against a CProperties set and opens an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("2F779B81-087C-5FD9-8A93-F8CD84E0899B"), TypeLibType(4304)]
    public interface _CCancel
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// If the caller omits AutoCompleted it is sent as false, and it is written back after the
        /// call. An omitted Properties goes over as an IDispatch constant default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }
}
