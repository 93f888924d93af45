/*
 * Imports a native COM interface by Guid. Its four methods serialize to and deserialize from an
 * MSXML element, run Execute with a CProperties object and open an editor, with the work done by
 * the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using LormeVio;
using MSXML2;
using RalleRix;
using GarnoVo;
using BelraRen;
using System.Collections;
using System.Threading;
using System.Runtime.InteropServices.ComTypes;

namespace GarnoVo
{
    [ComImport, Guid("60AA4AF9-CA41-51C9-86C0-4B1DE8D86776"), TypeLibType(4304)]
    public interface _CProFeatures
    {
        /// <summary>
        /// MethodCodeType.Runtime marks these methods as supplied by the runtime, which forwards
        /// each call to the COM object; declaration order fixes their vtable slots.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool Execute([MarshalAs(UnmanagedType.Interface), In] LormeVio.CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [Optional, MarshalAs(UnmanagedType.Interface), In, IDispatchConstant] LormeVio.CProperties Properties);
    }
}
