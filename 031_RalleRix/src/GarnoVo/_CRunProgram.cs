/*
 * Presents a native COM object to managed code through an interface known by Guid, with XML
 * serialization through an MSXML element, an Execute call taking a CProperties object, and an
 * editor call.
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
    [ComImport, Guid("9559A73E-633C-5702-A36A-566068FDB5C2"), TypeLibType(4304)]
    public interface _CRunProgram
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        /// <summary>
        /// Execute returns a bool marshalled as VARIANT_BOOL; the native object alone produces its
        /// value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Optional, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] CProperties Properties);
    }
}
