/*
 * Empty IDispatch COM interface that adds IEnumerable, so foreach can walk it without other
 * early-bound members.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    [ComImport, Guid("1835E822-41C3-50CA-BCC7-E190087E0117"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface SearchResults : IEnumerable
    {
    }
}
