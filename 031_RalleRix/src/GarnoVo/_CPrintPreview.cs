/*
 * Declares how managed code calls a native COM object that takes an MSXML element to serialize
 * into or deserialize from, runs against a CProperties object, and shows an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("295E508D-96B5-555F-B7D4-316DA3A1E249"), TypeLibType(4304)]
    public interface _CPrintPreview
    {
        /// <summary>
        /// InternalCall with no method body means the runtime, not managed code, carries out each
        /// call by going through the COM object's vtable.
        /// </summary>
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
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor(
            [In][Out][Optional][DefaultParameterValue(false)]
            ref bool AutoCompleted,
            [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant]
            LormeVio.CProperties Properties);
    }
}
