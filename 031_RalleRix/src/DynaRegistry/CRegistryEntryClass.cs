/*
 * Declares the wrapper class for a single registry entry. Calls on it are forwarded to the COM
 * object with this class GUID, and its XML methods pass the element by reference in both
 * directions, so the COM side can replace it.
 */
using System.Runtime.InteropServices;
using MSXML2;
using LormeVio;
using System;

namespace DynaRegistry
{
    [Guid("E40FDCE4-EFB5-45F6-8F92-58850A56F8DB"), ClassInterface(ClassInterfaceType.None), TypeLibType((short)2)]
    [ComImport]
    public class CRegistryEntryClass : _CRegistryEntry, CRegistryEntry, _IXMLSerializable
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);

        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
    }
}
