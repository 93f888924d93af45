/*
 * new CRegistryEntry() creates a CRegistryEntryClass exposing the XML methods of _CRegistryEntry
 * and _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;

namespace DynaRegistry
{
    [CoClass(typeof(CRegistryEntryClass))]
    [Guid("40927B74-39AA-5EC7-82B9-02068E168825")]
    [ComImport]
    public interface CRegistryEntry : _CRegistryEntry, _IXMLSerializable
    {
    }
}
