/*
 * Same two-member XML shape as _CFeature, under the IID that CLicense also carries.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [ComImport, Guid("5389674F-4B48-523D-B2E1-0846BEE334C5"), TypeLibType(4304)]
    public interface _CLicense
    {
        /// <summary>
        /// The element is ref and In, Out, so after the call the caller's variable may hold a
        /// different element than it passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
