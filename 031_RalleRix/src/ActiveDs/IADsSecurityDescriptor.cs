/*
 * Declares a dual COM interface for a security descriptor object with one managed member,
 * CopySecurityDescriptor. That member returns the copy as an IDispatch pointer wrapped as object,
 * so callers cast it to the interface they need.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [Guid("B8C787CA-9BDD-11D0-852C-00C04FD8D503")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IADsSecurityDescriptor
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CopySecurityDescriptor();
    }
}
