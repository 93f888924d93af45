/*
 * Gives managed code a typed COM interface with just XMLSerialize and XMLDeserialize, each passing
 * an MSXML element by reference so the native side can swap in another element.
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
    [ComImport, Guid("934098E7-5683-5180-8274-78B5CE2D0BD3"), TypeLibType(4304)]
    public interface _CRecordSection
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
