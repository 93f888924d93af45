/*
 * A dispatch-only COM collection that adds no members of its own; iteration goes through
 * IEnumerable, which interop maps to _NewEnum.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VBRUN
{
    [ComImport, Guid("47C300AB-EF6C-54AE-9A1C-312954C44F88"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Licenses : IEnumerable
    {
    }
}
