/*
 * Imports a COM interface that a native object implements, covering XML serialization and
 * deserialization through an MSXML element, Execute with a CProperties argument, and ShowEditor.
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
    /// <summary>
    /// Casting a wrapped COM object to this type asks it for the Guid above; an object that does
    /// not implement it makes the cast throw InvalidCastException.
    /// </summary>
    [ComImport, Guid("F1E96C86-FEF1-5964-A6F4-AD8AF4D1E3D8"), TypeLibType(4304)]
    public interface _CSave
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        IXMLDOMElement XMLSerialize([Out, MarshalAs(UnmanagedType.Interface), In] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] CProperties Properties);
    }
}
