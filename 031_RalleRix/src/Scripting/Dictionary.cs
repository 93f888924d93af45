/*
 * CoClass-backed COM interface: `new Dictionary()` creates a DictionaryClass with IDictionary's
 * members, sharing IDictionary's IID.
 */
using System;
using System.Runtime.InteropServices;

namespace Scripting
{
    [CoClass(typeof(DictionaryClass))]
    [Guid("42C642C1-97E1-11CF-978F-00A02463E06F")]
    [ComImport]
    public interface Dictionary : IDictionary
    {
    }
}
