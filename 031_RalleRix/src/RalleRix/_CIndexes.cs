/*
 * Declares a dual COM interface over a collection of index definitions. Add takes an IIndex,
 * Remove and Clear drop entries, GetEnumerator walks them, GetClone returns an IIndexes pointer,
 * and the XML calls move the collection through MSXML elements.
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
    [ComImport, Guid("ADFFE89F-555D-54E7-88B4-5DBAEDFF0872"), TypeLibType(4304)]
    public interface _CIndexes
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IIndexes GetClone();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add([In][MarshalAs(UnmanagedType.Interface)] IIndex Item);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Clear();
        /// <summary>
        /// Index travels as a VARIANT, so the COM implementation decides how the passed value
        /// selects the entry to drop.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// FHidden keeps GetEnumerator out of type-library browsers. The custom marshaler wraps
        /// IEnumVARIANT as an IEnumerator so C# foreach works, with each item typed as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
    }
}
