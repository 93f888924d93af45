/*
 * Declares the COM interface _CAdvancedFeatures, an action that stores its settings in MSXML
 * elements, runs with a CProperties set and shows an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [ComImport, Guid("95748CBC-EA46-5116-877F-BE8A0FC09154"), TypeLibType(4304)]
    public interface _CAdvancedFeatures
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// AutoCompleted is optional, defaults to false and is copied back after the call.
        /// Properties may be left out, in which case an IDispatch constant is passed as its
        /// default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
    }
}
