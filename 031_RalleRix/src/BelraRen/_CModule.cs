/*
 * Declares a dual COM interface that takes an object type plus an XML string in Load, a modal flag
 * with optional criteria, section and properties in Show, and MSXML elements for serialization.
 * None of the members preserves its signature, so a failing HRESULT surfaces as an exception
 * instead of a false result.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [ComImport, Guid("12DCB2D0-BE25-5AE2-9456-913E4330BD88"), TypeLibType(4304)]
    public interface _CModule
    {
        /// <summary>
        /// Document is both ref and optional: the server may fill or replace it, so a caller that
        /// wants the resulting document must pass a variable and read it after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Load([In] EvmeVio.DynaObjectType ObjectType, [MarshalAs(UnmanagedType.BStr), In] string XML, [Out, Optional, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document, [Optional, In, MarshalAs(UnmanagedType.Interface)] SysaFen.CRecordset OpenModeParams);
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Show([In] VBRUN.FormShowConstants Modal, [MarshalAs(UnmanagedType.BStr), In, Optional] string Criterias, [Optional, In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.CProperties Properties);
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void XMLDeserialize([Out, MarshalAs(UnmanagedType.Interface), In] ref MSXML2.IXMLDOMElement Element);
    }
}
