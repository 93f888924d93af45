/*
 * Imports the COM interface with the Guid below so managed code can drive a native object. It can
 * serialize into an MSXML element, deserialize from one, run Execute with a CProperties object, or
 * show an editor.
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
    [ComImport, Guid("435522BC-4FB6-5B7A-8CE7-0C5CF73F5B98"), TypeLibType(4304)]
    public interface _CRemoveRow
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
        /// <summary>
        /// Properties is passed as a COM interface pointer, in only, so the native side receives it
        /// without any reference change coming back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([Optional, Out, In, DefaultParameterValue(false)] ref bool AutoCompleted, [Optional, In, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
    }
}
