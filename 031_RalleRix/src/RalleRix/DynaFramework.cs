/*
 * Declares managed views of two COM dual interfaces so .NET code can call a user object and a user
 * collection implemented outside the assembly. No method has a managed body; each call goes
 * through the runtime's COM interop. The marshaling attributes fix how values cross the boundary:
 * byte arrays as SAFEARRAYs of unsigned bytes, strings as BSTRs, and objects as interface
 * pointers. The first interface exposes read-only user properties, a clone and a hashed-password
 * accessor pair; the second is an enumerable collection of those users.
 */
namespace RalleRix
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the interface ID the runtime asks the COM object for, so it must match the COM
    /// side exactly; for a ComImport interface, declaration order also sets the vtable slots, so
    /// reordering members misroutes calls.
    /// </summary>
    [ComImport, Guid("F46420A1-D8E8-4677-B13B-02BB5E2947A1"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CUser
    {
        /// <summary>
        /// This shares DispId 0x68030006 with get_HashedPassword, so over IDispatch the two are the
        /// put and get forms of one property; the array is marshaled in and back out.
        /// </summary>
        [DispId(0x68030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void set_HashedPassword([In, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1), Out] ref byte[] p0);

        [DispId(0x60030018), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LoadRoles();

        [DispId(0x60030017), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CUser GetClone();

        [DispId(0x68030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        byte[] get_HashedPassword();
        string GUID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string UserName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        string Email { [return: MarshalAs(UnmanagedType.BStr)] get; }
        UserTypeEnum UserType { get; }
        bool PowerUser { get; }
        string HashedPasswordStr { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    [ComImport, Guid("6618EC73-3A84-40F2-9C95-1B336036F456"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _CUsers : IEnumerable
    {
        int Count { get; }
        global::RalleRix.CUser this[object Index] { get; }
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddIndex([In, MarshalAs(UnmanagedType.Interface)] CUser User, [In] int Index);

        /// <summary>
        /// DispId -4 is the standard new-enumerator ID; the custom marshaler wraps the COM
        /// enumerator as an IEnumerator so foreach works.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// Progress may be omitted and is passed by reference both ways.
        /// </summary>
        [DispId(0x60030008), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool Load([Out, Optional, MarshalAs(UnmanagedType.Interface), In] ref LormeVio.IProgress Progress);

        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DisplayConnections();

        /// <summary>
        /// Index is marshaled as a VARIANT, so Remove accepts whatever key types the COM
        /// implementation handles.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);

        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CUser User);

        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Sort();

        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
    }
}
