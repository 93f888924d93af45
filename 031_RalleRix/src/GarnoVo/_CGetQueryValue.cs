/*
 * Declares a COM interface that persists through MSXML elements, computes a VARIANT value from an
 * EvmeVio section, and edits itself against a section and its collection.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace GarnoVo
{
    [ComImport, Guid("0001DDAA-A767-55AB-AC39-697A965E41F6"), TypeLibType(4304)]
    public interface _CGetQueryValue
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// The object result is marshalled from a VARIANT. These members share names with
        /// _CAggregateFunction but sit in a different order, so their slot positions differ and one
        /// declaration cannot stand in for the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// Section and Sections are in-only interface references handed to the editor.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool ShowEditor([In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In][MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);
    }
}
