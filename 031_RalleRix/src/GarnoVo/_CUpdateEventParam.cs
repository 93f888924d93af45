/*
 * COM interface for an object that writes itself into and reads itself from an XML element, runs
 * against a property set, and opens an editor; each call goes to the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Runtime.InteropServices.CustomMarshalers;
using System.Collections;
using System.Windows.Forms;
using RalleRix;
using BelraRen;
using MSXML2;
using LormeVio;
using EvmeVio;

namespace GarnoVo
{
    /// <summary>
    /// Members sit in vtable slots by declared order, so reordering them would call the wrong
    /// method.
    /// </summary>
    [ComImport, Guid("381B6DE5-BA39-5EC2-A98E-027E35D331C9"), TypeLibType(4304)]
    public interface _CUpdateEventParam
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        /// <summary>
        /// AutoCompleted goes in and comes back; if omitted, it is passed as false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
}
