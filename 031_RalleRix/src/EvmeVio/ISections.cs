/*
 * new ISections() creates an ISectionsClass; foreach can iterate it through IEnumerable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(ISectionsClass))]
    [Guid("DEE4EF70-2D64-4DF3-B5CF-62D1C29ABCB5")]
    [ComImport]
    public interface ISections : EvmeVio._ISections, global::System.Collections.IEnumerable
    {
    }
}
