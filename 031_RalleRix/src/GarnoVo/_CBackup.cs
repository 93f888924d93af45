/*
 * Declares the COM interface _CBackup, whose object writes and reads its settings as MSXML
 * elements, executes with a CProperties set and can open an editor.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    /// <summary>
    /// ComImport tells the runtime to create no implementation and to forward calls to the native
    /// object identified by this Guid.
    /// </summary>
    [ComImport, Guid("B793C014-BC02-5507-927F-6C341703B86F"), TypeLibType(4304)]
    public interface _CBackup
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The bool result crosses the COM boundary as a VARIANT_BOOL and is converted to a managed
        /// bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface)] [IDispatchConstant] CProperties Properties);
    }
}
