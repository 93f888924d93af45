/*
 * Imports IEnumString by its standard COM IID, declared dual with no members; the ACL interfaces
 * derive from it.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("00000101-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IEnumString
    {
    }
}
