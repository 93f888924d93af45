/*
 * Declares XMLSerialize and XMLDeserialize over MSXML2 DOM elements.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;

namespace DynaRegistry
{
    [ComImport, Guid("40927B74-39AA-5EC7-82B9-02068E168825"), TypeLibType(4304)]
    public interface _CRegistryEntry
    {
        /// <summary>
        /// Element is ref, so the callee can replace the caller's reference besides returning an
        /// element.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
        void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
