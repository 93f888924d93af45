/*
 * Empty IDispatch COM interface that adds IEnumerable, so foreach can walk it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    [ComImport, Guid("91192A5C-F65B-580F-84E8-7D0697E21418"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _BaseTypeInfos : IEnumerable
    {
    }
}
