/*
 * Writing new CGLEntry() creates a CGLEntryClass and returns it through this interface; all of its
 * members are inherited from _CGLEntry.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CGLEntryClass))]
    [Guid("D4503A14-BD8E-4456-874E-88D6D2693561")]
    [ComImport]
    public interface CGLEntry : _CGLEntry
    {
    }
}
