/*
 * Wraps a COM coclass so that managed code can create it with new and call its members. None of
 * the members has a managed body: each extern method marked InternalCall is forwarded by the
 * runtime to the COM object through the implemented interfaces. The members read permission data
 * out of MSXML nodes, report progress through an IProgress object and return permission sets as
 * Scripting.Dictionary objects. No method is marked PreserveSig, so a failing HRESULT from any
 * call surfaces as a managed exception.
 */
namespace RalleRix {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with this Guid makes the class a runtime-callable wrapper for the registered
    /// coclass, and FCanCreate lets it be instantiated. ClassInterfaceType.None means no class
    /// interface is generated, so calls resolve through the two listed interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [Guid("AE4AF35C-B48F-413B-A174-38F4609F72E9")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CLegacySecurityHelperClass : _CLegacySecurityHelper, CLegacySecurityHelper {
        
        /// <summary>
        /// Progress and Status are passed by reference in both directions, so the COM side may
        /// replace the object or string that the caller's variables hold. The caller must therefore
        /// pass assignable variables, not literals.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern bool InitProgress(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress, 
                        [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string Status, 
                        [In()] int ProgressMaxCount);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern bool IncrementProgress([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        
        /// <summary>
        /// Access is an in/out enum and the optional UserGUID is also passed by reference. The ref
        /// parameters are how values come back, alongside the bool return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern bool GetPermissionAttributesFromXML(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, 
                        [In()] [Out()] [MarshalAs(UnmanagedType.BStr)] ref string PermissionGUID, 
                        [In()] [Out()] ref AccessValueEnum Access, 
                        [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.BStr)] ref string UserGUID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string PropNameToHex([In()] [MarshalAs(UnmanagedType.BStr)] string PropName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary GetCoolBarControlProperties([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMNodeList Properties);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary GetSystemPermissions();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern void FillNTGroupsFromSID([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUser User);
        
        /// <summary>
        /// The three trailing optional parameters are passed by value, so they only go in to the
        /// COM side. The DispId must stay as declared, because late-bound callers find the member
        /// by this number in the type library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809366)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Scripting.Dictionary BuildUserPermissions(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMNode Permissions, 
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUsers Users, 
                        [In()] PermissionTypeEnum PermissionType, 
                        [In()] EvmeVio.SecurableObjectTypeEnum SecurableObjectType, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string DesignerObjectGUID, 
                        [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string SectionName, 
                        [In()] [Optional()] short MemberType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809367)]
        public virtual extern void CleanupCollections(
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CUsers Users, 
                        [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref CRoles NTRoles);
    }
}
