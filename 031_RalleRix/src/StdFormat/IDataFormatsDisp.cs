/*
 * Empty IDispatch COM interface that adds IEnumerable, so foreach can walk it though it has no
 * other early-bound members.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace StdFormat
{
    [ComImport, Guid("5D91A5E3-B14A-5815-B22C-0C6FBC925907"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IDataFormatsDisp : IEnumerable
    {
    }
}
