/*
 * Writing new CTimeSheetEntry() creates a CTimeSheetEntryClass that offers both _CTimeSheetEntry
 * and _IXMLSerializable, so a single entry can also be serialized to XML.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;
using MSXML2;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CTimeSheetEntryClass))]
    [Guid("36E26F33-EF1C-4172-9A48-6BD8BBED7B7A")]
    [ComImport]
    public interface CTimeSheetEntry : _CTimeSheetEntry, _IXMLSerializable
    {
    }
}
