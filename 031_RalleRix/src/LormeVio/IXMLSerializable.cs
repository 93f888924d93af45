/*
 * COM interface IXMLSerializable over _IXMLSerializable; new IXMLSerializable() creates an
 * IXMLSerializableClass object through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;

namespace LormeVio
{
    [CoClass(typeof(IXMLSerializableClass))]
    [Guid("8F4F6D9A-C322-4368-A9D0-8EDCB28A402E")]
    [ComImport]
    public interface IXMLSerializable : _IXMLSerializable
    {
    }
}
