/*
 * IDispatch COM interface imported by its GUID; it declares no members, so its object is reached
 * only late-bound.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("626E1E2A-1753-50CC-9B48-3173075A5C67"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IarErrors
    {
    }
}
