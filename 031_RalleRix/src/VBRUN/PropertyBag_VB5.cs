/*
 * Declares a COM interface that reads and writes named values as variants, with the same two
 * members and DispIds as _PropertyBag.
 */
namespace VBRUN
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("45046D60-08CA-11CF-A90F-00AA0062BB4C"), ComImport, TypeLibType(4288)]
    public interface PropertyBag_VB5
    {
        /// <summary>
        /// The interface is not marked dispatch-only, so declaration order fixes the vtable slots;
        /// reordering these members would call the wrong method.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ReadProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void WriteProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DefaultValue);
    }
}
