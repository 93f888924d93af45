/*
 * Writing new CCustAgingEntry() creates a CCustAgingEntryClass and returns it through this
 * interface, which adds nothing to _CCustAgingEntry.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace ValraTro
{
    [CoClass(typeof(CCustAgingEntryClass))]
    [Guid("4EC40024-4AB3-4216-BC34-DA5035CD5262")]
    [ComImport]
    public interface CCustAgingEntry : _CCustAgingEntry
    {
    }
}
