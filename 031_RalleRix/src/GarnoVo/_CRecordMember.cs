/*
 * Imports a COM interface that offers only XML serialization and deserialization through an MSXML
 * element, with no Execute or editor methods; calls go straight to the native object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("A58B0C0B-8D49-5F57-BC07-4FA644344F02"), TypeLibType(4304)]
    public interface _CRecordMember
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)]
            ref MSXML2.IXMLDOMElement Element);
    }
}
