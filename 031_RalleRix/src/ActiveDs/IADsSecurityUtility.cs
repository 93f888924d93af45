/*
 * Declares a COM interop view of a helper that reads, writes and converts security descriptors.
 * Paths and descriptors cross as VARIANTs, while each format choice is a plain int that the caller
 * supplies.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [Guid("A63251B2-5F21-474B-AB52-4A8EFAD10895")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IADsSecurityUtility
    {
        /// <summary>
        /// lPathFormat and lFormat pass through unchanged, so each must be a value the COM object
        /// accepts. The descriptor comes back as a VARIANT unpacked to object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetSecurityDescriptor([In, MarshalAs(UnmanagedType.Struct)] object varPath, [In] int lPathFormat, [In] int lFormat);

        /// <summary>
        /// The descriptor data and its format travel as separate arguments, so varData must already
        /// be in the form named by lDataFormat.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        void SetSecurityDescriptor([In, MarshalAs(UnmanagedType.Struct)] object varPath, [In] int lPathFormat, [In, MarshalAs(UnmanagedType.Struct)] object varData, [In] int lDataFormat);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertSecurityDescriptor([In, MarshalAs(UnmanagedType.Struct)] object varSD, [In] int lDataFormat, [In] int lOutFormat);
    }
}
