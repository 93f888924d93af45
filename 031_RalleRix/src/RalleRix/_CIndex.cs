/*
 * Declares a dual COM interface for one index definition. It serializes through MSXML elements,
 * returns a clone, checks whether a field name is indexed or included, and converts between its
 * fields and a single fields string.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using ADODB;
using MSXML2;
using EvmeVio;

namespace RalleRix
{
    [ComImport, Guid("C6482C2A-D174-5D9A-992A-EC7B34454F48"), TypeLibType(4304)]
    public interface _CIndex
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        /// <summary>
        /// GetClone returns the IIndex interface rather than _CIndex, so callers use that interface
        /// on the copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IIndex GetClone();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool IndexedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool IncludedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);
        /// <summary>
        /// Takes no arguments and returns nothing, so it works only on state the COM object already
        /// holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void RecoverIndexedFieldsFromFieldsString();
        /// <summary>
        /// The string comes back as a BStr and arrives in .NET as an ordinary string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFieldsString();
    }
}
