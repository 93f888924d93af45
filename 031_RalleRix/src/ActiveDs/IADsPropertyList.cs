/*
 * Declares a COM interop view of a property list holding an object's cached properties.
 * PropertyCount, Next, Skip and Reset walk the list through a position kept by the COM object.
 * Item and GetPropertyItem look up entries, while PutPropertyItem, ResetPropertyItem and
 * PurgePropertyList change the list.
 */
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;
using System;

namespace ActiveDs
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("C6F602B6-8F69-11D0-8528-00C04FD8D503")]
    [DefaultMember("Item")]
    public interface IADsPropertyList
    {
        [DispId(2)]
        int PropertyCount { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Next();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void Skip([In] int cElements);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        void Reset();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Item([In, MarshalAs(UnmanagedType.Struct)] object varIndex);

        /// <summary>
        /// lnADsType is a raw int that the caller passes to name the value type wanted for
        /// bstrName.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPropertyItem([In, MarshalAs(UnmanagedType.BStr)] string bstrName, [In] int lnADsType);

        /// <summary>
        /// varData and varEntry travel as VARIANTs, so the caller passes the entry object boxed as
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        void PutPropertyItem([In, MarshalAs(UnmanagedType.Struct)] object varData);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void ResetPropertyItem([In, MarshalAs(UnmanagedType.Struct)] object varEntry);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void PurgePropertyList();
    }
}
