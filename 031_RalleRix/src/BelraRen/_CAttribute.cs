/*
 * Declares a dual COM interface holding only XML serialization; both calls pass the MSXML element
 * by reference in both directions, so the server can hand back a different element from the one it
 * received.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using Microsoft.CSharp;

namespace BelraRen
{
    [ComImport, Guid("4248D766-19A4-5FD7-8128-444BF322B0DD"), TypeLibType(4304)]
    public interface _CAttribute
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref MSXML2.IXMLDOMElement Element);
    }
}
