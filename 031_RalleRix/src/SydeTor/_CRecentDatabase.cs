/*
 * Same XML shape as _CFeature: both methods take a DOM element by reference, and XMLSerialize also
 * returns one.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace SydeTor
{
    /// <summary>
    /// Shares its IID with CRecentDatabase. The @ on Element is C# verbatim-identifier syntax and
    /// changes nothing.
    /// </summary>
    [ComImport, Guid("9C77F5F2-134D-5800-9F9B-E7453006504E"), TypeLibType(4304)]
    public interface _CRecentDatabase
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement @Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement @Element);
    }
}
