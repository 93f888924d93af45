/*
 * Declares a dual COM interface for a single property value whose one managed member, Clear, binds
 * by vtable position or by DispId 1.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [Guid("79FA9AD0-A97C-11D0-8534-00C04FD8D503")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IADsPropertyValue
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Clear();
    }
}
