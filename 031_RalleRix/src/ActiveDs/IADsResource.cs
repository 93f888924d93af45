/*
 * Declares a COM interop view of an open resource, reached through its IADs base members and four
 * read-only members of its own. Every string returns as a BSTR and every object crosses as a
 * VARIANT. Managed calls bind through the vtable slot given by each member's declaration position,
 * while late-bound callers use the DispIds, so neither the order nor the numbers may change.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("34A05B20-4AAB-11CF-AE2C-00AA006EBFB9")]
    public interface IADsResource : IADs
    {
        /// <summary>
        /// Name through GetInfoEx repeat the IADs members because a ComImport interface inherits no
        /// vtable slots. Their order here fixes the slots ahead of User, UserPath, Path and
        /// LockCount.
        /// </summary>
        [DispId(2)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(2)] get; }

        [DispId(3)]
        string Class { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(3)] get; }

        [DispId(4)]
        string GUID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(4)] get; }

        [DispId(5)]
        string ADsPath { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(5)] get; }

        [DispId(6)]
        string Parent { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(6)] get; }

        [DispId(7)]
        string Schema { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(7)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void GetInfo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void SetInfo();

        /// <summary>
        /// Get and Put work on one named attribute through VARIANTs. Put changes only the local
        /// cache until SetInfo runs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Get([In, MarshalAs(UnmanagedType.BStr)] string bstrName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void Put([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.Struct)] object vProp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetEx([In, MarshalAs(UnmanagedType.BStr)] string bstrName);

        /// <summary>
        /// lnControlCode passes through as a raw int. vProp is a single VARIANT, so several values
        /// are passed as one managed array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void PutEx([In] int lnControlCode, [In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.Struct)] object vProp);

        /// <summary>
        /// GetInfoEx takes the names to load as one VARIANT, so a managed array of names is passed
        /// as object. lnReserved goes through as a plain int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void GetInfoEx([In, MarshalAs(UnmanagedType.Struct)] object vProperties, [In] int lnReserved);

        /// <summary>
        /// The resource's own read-only members continue the DispIds after the base members, from
        /// 15 through 18.
        /// </summary>
        [DispId(15)]
        string User { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(15)] get; }

        [DispId(16)]
        string UserPath { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(16)] get; }

        [DispId(17)]
        string Path { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(17)] get; }

        [DispId(18)]
        int LockCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] get; }
    }
}
