/*
 * Declares a COM interface whose calls the runtime forwards to a native object: XML serialization
 * and deserialization over an MSXML element, an Execute given a CProperties object, and an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using BelraRen;
using RalleRix;
using EvmeVio;
using LormeVio;
using MSXML2;

namespace GarnoVo
{
    [ComImport, Guid("8B834C79-49E3-50F4-B1C6-F57578EC1070"), TypeLibType(4304)]
    public interface _CRefreshDisplayField
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// Attribute order inside the brackets has no effect; AutoCompleted is an optional in/out
        /// bool defaulting to false, and Properties an optional interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([Optional, In, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [IDispatchConstant, MarshalAs(UnmanagedType.Interface), Optional, In] CProperties Properties);
    }
}
