/*
 * Declares the runtime-callable wrapper for the registry entries collection. Because the class is
 * a COM import, constructing it creates the COM object registered under its GUID. Each extern
 * member is forwarded to that object rather than run in .NET. Add, AddRegistryEntry and Remove
 * carry the same dispatch ids as the dual interface members, and XML serialization goes through
 * the _IXMLSerializable members, which pass the element both ways by reference.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using MSXML2;
using LormeVio;

namespace DynaRegistry
{
    [Guid("A7A3E9B0-30C7-4025-8FF8-5BAE66447D13"), ClassInterface(ClassInterfaceType.None), TypeLibType((short)2)]
    [ComImport]
    public class CRegistryEntriesClass : _CRegistryEntries, CRegistryEntries, _IXMLSerializable, IEnumerable
    {
        [DispId(1610809347)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CRegistryEntry Add();

        [DispId(1610809348)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AddRegistryEntry([MarshalAs(UnmanagedType.Interface), In] CRegistryEntry RegistryEntry);

        [DispId(1610809349)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

        /// <summary>
        /// DispId -4 is the standard enumerator id. The custom marshaler turns the COM enumerator
        /// into an IEnumerator, so foreach works on the collection.
        /// </summary>
        [TypeLibFunc((short)64), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();

        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
