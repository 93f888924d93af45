/*
 * Extends the document with schema validation and with named parser properties, which are passed
 * as VARIANTs.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF95-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMDocument2 : IXMLDOMDocument
    {
        /// <summary>
        /// Returns a parse error object whose errorCode is 0 when the document is valid.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(203)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMParseError validate();
        /// <summary>
        /// Set selection-related properties before calling selectNodes so that the queries use
        /// them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(204)]
        void setProperty([In, MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.Struct)] object value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(205)]
        object getProperty([In, MarshalAs(UnmanagedType.BStr)] string name);
    }
}
