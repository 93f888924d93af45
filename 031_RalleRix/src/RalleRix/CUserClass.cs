/*
 * Exposes a COM user object to managed code: every member is an extern InternalCall stub, so the
 * runtime forwards each call through the implemented COM interfaces to the unmanaged object, and
 * no logic runs on the managed side. Callers read identity and profile fields through getters,
 * exchange the password hash as a byte SAFEARRAY, copy the object, load its roles, or move its
 * state to and from an MSXML element.
 */
namespace RalleRix
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes new CUserClass() activate the registered COM class with that
    /// CLSID; ClassInterface value 0 (None) means no class interface is generated, so members are
    /// reached only through the listed interfaces.
    /// </summary>
    [Guid("3504A707-5DF9-425D-94CF-92B7E3AAB3AC"), TypeLibType((short) 2), ComImport, ClassInterface((short) 0)]
    public class CUserClass : _CUser, CUser, LormeVio._IXMLSerializable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006), SpecialName][return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)]
        public virtual extern byte[] get_HashedPassword();
        /// <summary>
        /// Shares DispId 0x68030006 with the getter, which pairs the two as the get and put of one
        /// dispatch property; the array is passed by reference with In and Out, so the COM side may
        /// replace it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030006), SpecialName]
        public virtual extern void set_HashedPassword([In, Out, MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_UI1)] ref byte[] p0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030017)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CUser GetClone();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030018)]
        public virtual extern void LoadRoles();
        /// <summary>
        /// The element travels by reference in both directions, and the returned element is
        /// whatever the COM object produces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        public virtual extern string GUID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string UserName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DisplayName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Email { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.UserTypeEnum UserType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool PowerUser { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string HashedPasswordStr { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
