/*
 * Declares a COM interface that offers SetProperty and GetProperty, which exchange VARIANT values
 * by BSTR name. It also has XML serialization over an MSXML element, Execute with a CProperties
 * object, and ShowEditor, all implemented by the native object.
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
    [ComImport, Guid("4B0422E7-00D6-5B59-AAD7-23307E8CAC47"), TypeLibType(4304)]
    public interface _CSyncImport
    {
        /// <summary>
        /// Because SetProperty precedes the XML methods here, its vtable slot comes first; the
        /// order must match the native interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool SetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// The return is marked Struct, so the native VARIANT arrives as a managed object of
        /// whatever type the runtime maps it to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, MarshalAs(UnmanagedType.Interface), Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] CProperties Properties);
    }
}
