/*
 * Declares the COM interface _CMoveFirst for an action object that saves and loads its state as
 * MSXML elements, executes against a CProperties set and opens an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    /// <summary>
    /// Calls go through the native object's vtable, so the four methods must keep the order they
    /// have here.
    /// </summary>
    [ComImport, Guid("9C77478A-4EA0-5FB0-AA7D-FDAFB9AED145"), TypeLibType(4304)]
    public interface _CMoveFirst
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute(
            [In][MarshalAs(UnmanagedType.Interface)]
            LormeVio.CProperties Properties);
        /// <summary>
        /// AutoCompleted starts as false when omitted and is copied back. Properties may be left
        /// out and then travels as an IDispatch constant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor(
            [In][Out][Optional][DefaultParameterValue(false)]
            ref bool AutoCompleted,
            [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant]
            LormeVio.CProperties Properties);
    }
}
