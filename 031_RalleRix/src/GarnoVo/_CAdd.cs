/*
 * Declares the COM interface of an action object that saves and restores its settings as MSXML
 * elements, runs against a CProperties set and can show its own editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    /// <summary>
    /// The Guid has to match the native interface identifier, and the four methods map to vtable
    /// slots in the order they are written.
    /// </summary>
    [ComImport, Guid("5FD85928-54FF-5254-A374-755CD066A97C"), TypeLibType(4304)]
    public interface _CAdd
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
    }
}
