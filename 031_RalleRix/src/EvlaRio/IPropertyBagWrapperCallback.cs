/*
 * Declares a dual COM callback interface with a Read and a Write for a named property, each
 * returning an int marshaled as an error code. Read passes the VARIANT in both directions so the
 * callee can fill it, while Write only passes it in.
 */
using System;
using System.Runtime.InteropServices;

namespace EvlaRio
{
    [Guid("22CE1A10-D945-4083-BA15-EE8D290C5F07"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IPropertyBagWrapperCallback
    {
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Error)]
        int Read([In] int pszPropName, [MarshalAs(UnmanagedType.Struct), Out, In] ref object pVar);

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Error)]
        int Write([In] int pszPropName, [MarshalAs(UnmanagedType.Struct), In] ref object pVar);
    }
}
