/*
 * Wraps a native COM interface, found by Guid, that serializes to and deserializes from an MSXML
 * element, runs Execute against a CProperties object, and opens an editor through ShowEditor.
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
    [ComImport, Guid("E795E433-6E78-5640-8F8C-A12B9BBE8A0F"), TypeLibType(4304)]
    public interface _CRefreshCurrentRecord
    {
        /// <summary>
        /// XMLSerialize returns an element as well as taking one by reference in both directions,
        /// so the native side can report a result either way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] CProperties Properties);
    }
}
