/*
 * new CRegistryEntries() creates a CRegistryEntriesClass; it inherits IEnumerable, so foreach
 * works, plus _IXMLSerializable members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using MSXML2;
using LormeVio;

namespace DynaRegistry
{
    [CoClass(typeof(CRegistryEntriesClass))]
    [Guid("9696D14A-E220-4084-8F3D-C1AF9385C3BB")]
    [ComImport]
    public interface CRegistryEntries : _CRegistryEntries, _IXMLSerializable, IEnumerable
    {
    }
}
