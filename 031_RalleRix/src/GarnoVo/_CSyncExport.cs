/*
 * Imports a COM interface that adds a by-name property pair to the usual set. SetProperty and
 * GetProperty exchange VARIANT values keyed by a BSTR name, alongside XML serialization through an
 * MSXML element, Execute with a CProperties object, and ShowEditor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;
using EvmeVio;

namespace GarnoVo
{
    [ComImport, Guid("00A6E83F-7DE0-5828-8E6E-0233C00AF5B5"), TypeLibType(4304)]
    public interface _CSyncExport
    {
        /// <summary>
        /// Name crosses as a BSTR and Value, marked Struct, as a VARIANT; the bool result is the
        /// native object's answer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SetProperty([MarshalAs(UnmanagedType.BStr)][In] string Name, [MarshalAs(UnmanagedType.Struct)][In] object Value);
        /// <summary>
        /// GetProperty hands back the native VARIANT converted to a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetProperty([MarshalAs(UnmanagedType.BStr)][In] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface)][In][Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface)][In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([Optional][DefaultParameterValue(false)][In][Out] ref bool AutoCompleted, [Optional][MarshalAs(UnmanagedType.Interface)][In][IDispatchConstant] CProperties Properties);
    }
}
