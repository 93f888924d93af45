/*
 * new IIndexes() creates an IIndexesClass; foreach iterates it via IEnumerable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IIndexesClass))]
    [Guid("E21385B8-A05D-4A4E-8A12-03B853946715")]
    [ComImport]
    public interface IIndexes : global::EvmeVio._IIndexes, global::System.Collections.IEnumerable
    {
    }
}
