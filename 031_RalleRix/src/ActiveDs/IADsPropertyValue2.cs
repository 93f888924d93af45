/*
 * Declares a dual COM interface that reads and writes one property value together with a numeric
 * type code.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [Guid("306E831C-5BC7-11D1-A3B8-00C04FB950DC")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IADsPropertyValue2
    {
        /// <summary>
        /// lnADsType is [In, Out] by ref, so the caller's type code goes in and the callee may
        /// write a different code back into the same variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetObjectProperty([In, Out] ref int lnADsType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        void PutObjectProperty([In] int lnADsType, [In, MarshalAs(UnmanagedType.Struct)] object vProp);
    }
}
