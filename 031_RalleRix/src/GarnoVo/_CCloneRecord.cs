/*
 * Declares a COM interface that turns a record, picked by a DataObjectID and a section, into XML
 * in three forms, and fills a section back from an XML string or document. It also carries the
 * persistence, Execute and ShowEditor members shared by the other action interfaces.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("30CC9617-AC1D-5412-A8A4-191E68A31E9A"), TypeLibType(4304)]
    public interface _CCloneRecord
    {
        /// <summary>
        /// Explicit DispIds fix the dispatch identifiers used for late-bound calls on these five
        /// members, so they must equal the native ones. This form returns the serialized text as a
        /// BSTR instead of a success flag. CopyMode is optional and defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000e)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string SerializeRecordStringDirect([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool CopyMode = false);
        /// <summary>
        /// Returns a bool and writes the text into DocumentString, which is in/out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000f)]
        bool SerializeRecordString([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string DocumentString, [In] bool CopyMode = false);
        /// <summary>
        /// Takes the same inputs as the string forms, but the output is an IXMLDOMDocument2 written
        /// through the Document reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        bool SerializeRecord([In, MarshalAs(UnmanagedType.BStr)] string DataObjectID, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document, [In] bool CopyMode = false);
        /// <summary>
        /// Unlike the serializers, the fill methods give CopyMode no default, so every caller must
        /// pass it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001d)]
        bool FillDataFromXMLString([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.BStr)] string DocumentString, [In] bool CopyMode);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001e)]
        bool FillDataFromXML([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document, [In] bool CopyMode);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] LormeVio.CProperties Properties);
    }
}
