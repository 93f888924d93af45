/*
 * Dispatch COM interface extending IEnumerable, so foreach can walk a collection through
 * GetEnumerator.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ActiveDs
{
    [ComImport, Guid("72B945E0-253B-11CF-A988-00AA006BC149"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IADsCollection : IEnumerable
    {
    }
}
