/*
 * Exposes a creatable COM collection of _IDesignerObject items to .NET, with counting, indexed
 * lookup, adding, removing, clearing and enumeration. It also has queries for unique names, form
 * extension, related forms and availability. Every member is an extern stub resolved by the
 * runtime, so each call is marshalled to the COM object, and the collection's contents and rules
 * live entirely on that side. Enumeration goes through the COM _NewEnum member, which lets a
 * foreach loop walk the items.
 */
namespace BelraRen
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("045DD7AB-9830-4968-AB0C-13E8309968D3"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CDesignerObjectsClass : _CDesignerObjects, CDesignerObjects, IEnumerable
    {
        /// <summary>
        /// Both the Count getter and the indexer getter are InternalCall externs, bound by the
        /// runtime to the COM object rather than implemented in managed code.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The index is typed as object and goes across as a VARIANT, so any key type the COM
        /// collection accepts can be passed.
        /// </summary>
        public virtual extern global::BelraRen._IDesignerObject this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Item is marshalled both in and out by reference, so the COM side can leave a different
        /// interface pointer in the caller's variable after the add.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        public virtual extern void Add([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IDesignerObject Item);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// DispId -4 is the standard COM _NewEnum id. The custom marshaler turns the returned
        /// IEnumVARIANT into a .NET IEnumerator, which is what makes foreach work. FHidden keeps
        /// this member out of type-library browsers.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")][DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Clear();
        /// <summary>
        /// The candidate name goes in as a BSTR and the resulting name comes back as a BSTR. How
        /// uniqueness is decided is left to the COM object.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetUniqueObjectName([MarshalAs(UnmanagedType.BStr), In] string Name);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern _IDesignerObject ExtendForm([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        public virtual extern bool HasRelatedForms([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section);
        /// <summary>
        /// The results come back as a VBA Collection interface, whose items are late-bound.
        /// StopAtFirst is forwarded unchanged.
        /// </summary>
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VBA.Collection GetRelatedForms([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject, [In, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In] bool StopAtFirst);
        [DispId(0x6003000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsAvailable([MarshalAs(UnmanagedType.Interface), In] _IDesignerObject DesignerObject);
    }
}
