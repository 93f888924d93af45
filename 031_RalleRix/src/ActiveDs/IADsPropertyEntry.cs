/*
 * Declares a dual COM interface for a directory property entry whose one managed member, Clear, is
 * reached through its vtable slot or DispId 1.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("05792C8E-941F-11D0-8529-00C04FD8D503")]
    public interface IADsPropertyEntry
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Clear();
    }
}
