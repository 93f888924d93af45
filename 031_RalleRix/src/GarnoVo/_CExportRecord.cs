/*
 * Declares the COM interface _CExportRecord for an action object that persists through MSXML
 * elements, executes against a CProperties set and opens an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace GarnoVo
{
    [ComImport, Guid("0F7B0819-7CF9-5B7A-A9D9-D2513163A9EB"), TypeLibType(4304)]
    public interface _CExportRecord
    {
        /// <summary>
        /// The runtime generates these bodies as COM call stubs, and the declaration order fixes
        /// the vtable slot each call uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Execute([In][MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// AutoCompleted falls back to false if omitted and is written back. A missing Properties
        /// is sent as an IDispatch constant default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][Out][Optional][DefaultParameterValue(false)] ref bool AutoCompleted, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] LormeVio.CProperties Properties);
    }
}
