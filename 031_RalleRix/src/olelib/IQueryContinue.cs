/*
 * Dual COM interface with no members, known only by the GUID it is imported under.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("7307055C-B24A-486B-9F25-163E597A28A9"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IQueryContinue
    {
    }
}
