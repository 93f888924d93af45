/*
 * Writing new CTimeSheetEntries() creates a CTimeSheetEntriesClass that combines
 * _CTimeSheetEntries with _IXMLSerializable for XML round trips and IEnumerable for foreach over
 * its entries.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;
using MSXML2;
using System.Collections;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CTimeSheetEntriesClass))]
    [Guid("DEC73EE5-F714-48FE-B4A2-E0720DBB99F4")]
    [ComImport]
    public interface CTimeSheetEntries : _CTimeSheetEntries, _IXMLSerializable, IEnumerable
    {
    }
}
