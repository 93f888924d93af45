/*
 * Declares the COM interface _CGoToRecord for an action object that stores its settings in MSXML
 * elements, executes against a CProperties set and displays an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace GarnoVo
{
    [ComImport, Guid("BB5C9544-A21B-5AD0-ACA9-FB8064266BAF"), TypeLibType(4304)]
    public interface _CGoToRecord
    {
        /// <summary>
        /// Element is in/out, so the caller's reference may be replaced on return, and a separate
        /// element is returned as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The bool outcome arrives as a VARIANT_BOOL. Properties is passed in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
