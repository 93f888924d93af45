/*
 * Declares the managed signatures of a native COM interface with four calls and no managed
 * implementation: XMLSerialize and XMLDeserialize over an MSXML element, Execute with a
 * CProperties object, and ShowEditor.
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
    [ComImport, Guid("FBAF65DF-436F-5031-98FF-06F75FF3C417"), TypeLibType(4304)]
    public interface _CRequery
    {
        /// <summary>
        /// Slot order follows declaration order, so this member must stay first for calls to reach
        /// the native XMLSerialize.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Optional, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional, In] CProperties Properties);
    }
}
