/*
 * Declares a COM interface that computes a value from an EvmeVio section, edits itself against a
 * section and its collection, and persists itself through MSXML elements.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [ComImport, Guid("2DB04667-F024-5BD6-BF7C-50538E62D81B"), TypeLibType(4304)]
    public interface _CAggregateFunction
    {
        /// <summary>
        /// The result is marshalled as a VARIANT, so the caller gets whatever type the native side
        /// stored in it, as an object. Evaluate comes first here, which fixes it in the first slot
        /// after the dispatch methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Evaluate([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool ShowEditor([In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISections Sections);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
