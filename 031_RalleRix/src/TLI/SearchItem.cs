/*
 * Empty IDispatch COM interface: a typed handle whose members are reached only by late binding.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    [ComImport, Guid("1971E3E9-1E7C-55DA-866C-7EFDFF6C302D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface SearchItem
    {
    }
}
