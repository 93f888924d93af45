/*
 * Declares a COM interop view of an ADSI schema property object, so managed calls go straight to
 * the COM object with no managed implementation. The IADs base members come first, followed by the
 * property's own attributes and its Qualifiers method. Each string crosses as a BSTR and each
 * object as a VARIANT. Managed calls bind through the vtable slot given by each member's
 * declaration position, while late-bound callers use the DispIds, so members must not be
 * reordered, removed or renumbered.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System;

namespace ActiveDs
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("C8F93DD3-4AE0-11CF-9E73-00AA004A5691")]
    public interface IADsProperty : IADs
    {
        /// <summary>
        /// Name through GetInfoEx repeat the IADs members with their DispIds, because a ComImport
        /// interface gets no vtable slots from its base interface. These declarations are what
        /// place the base slots ahead of the property-specific ones.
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

        /// <summary>
        /// GetInfo and SetInfo move the property cache between the directory and the COM object,
        /// and SetInfo is the step that commits earlier Put or PutEx calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void GetInfo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void SetInfo();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Get([In, MarshalAs(UnmanagedType.BStr)] string bstrName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void Put([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.Struct)] object vProp);

        /// <summary>
        /// GetEx returns the named attribute as a VARIANT, which the interop layer hands back as a
        /// boxed object or array for the caller to cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetEx([In, MarshalAs(UnmanagedType.BStr)] string bstrName);

        /// <summary>
        /// lnControlCode is passed through as a raw int chosen by the caller. vProp is marshaled as
        /// one VARIANT, so a managed array of values crosses as a single argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        void PutEx([In] int lnControlCode, [In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In, MarshalAs(UnmanagedType.Struct)] object vProp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void GetInfoEx([In, MarshalAs(UnmanagedType.Struct)] object vProperties, [In] int lnReserved);

        /// <summary>
        /// OID, Syntax, MaxRange, MinRange and MultiValued are read-write, and each setter shares
        /// its getter's DispId, as a dual property get and put do.
        /// </summary>
        [DispId(17)]
        string OID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(17)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(18)]
        string Syntax { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] [DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(18)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(19)]
        int MaxRange { [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(19)] [param: In] set; }

        [DispId(20)]
        int MinRange { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In] set; }

        [DispId(21)]
        bool MultiValued { [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(21)] [param: In] set; }

        /// <summary>
        /// Qualifiers is a method rather than a property, and returns an IADsCollection interface
        /// pointer wrapped for managed use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IADsCollection Qualifiers();
    }
}
