/*
 * Dual COM interface with no members, imported by GUID and inherited by ACLHistory, ACLMRU,
 * ACLMulti and ACListISF.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace olelib
{
    [ComImport, Guid("77A130B0-94FD-11D0-A544-00C04FD7D062"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IACList
    {
    }
}
