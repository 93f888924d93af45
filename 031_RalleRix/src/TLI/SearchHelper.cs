/*
 * Empty IDispatch COM interface: a typed handle whose members are reached only by late binding.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
    [ComImport, Guid("6B95EC7C-F423-52C7-A5B2-5ED5CD63CA1F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface SearchHelper
    {
    }
}
