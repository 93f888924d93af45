/*
 * Writing new CSuppAgingEntry() creates a CSuppAgingEntryClass and returns it through this
 * interface, which adds nothing to _CSuppAgingEntry.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ValraTro
{
    [CoClass(typeof(CSuppAgingEntryClass))]
    [Guid("E71C9B32-DBA6-4D0E-95FB-09A6F6A2AE0E")]
    [ComImport]
    public interface CSuppAgingEntry : _CSuppAgingEntry
    {
    }
}
