/*
 * Declares a managed view of an existing dual COM interface for a collection of IntrinsicAliasInfo
 * items, built on _BaseTypeInfos. Callers can enumerate it, read Count, index it by a short, or
 * look items up by number or by name. Callers can bind early through the vtable or late through
 * the dispatch ids, so the declaration order and the DispId values must both match the COM object.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B217762-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface IntrinsicAliases : TLI._BaseTypeInfos {
        
        /// <summary>
        /// The new modifier hides the same-named member of _BaseTypeInfos. The runtime builds a
        /// ComImport interface's vtable only from its own declarations, so these restated members
        /// must keep this order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        new TLI.TypeInfos Me();
        
        /// <summary>
        /// Hidden and restricted, it still takes a vtable slot, and deleting it would shift every
        /// later member onto the wrong slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        new void _placeholder_destructor();
        
        /// <summary>
        /// DispId -4 is the standard enumeration id. The custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator, so foreach works on this collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        new short Count { get; }
        
        /// <summary>
        /// The default member (DispId 0), narrowed to return IntrinsicAliasInfo rather than the
        /// base collection's item type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        new TLI.IntrinsicAliasInfo this[[System.Runtime.InteropServices.InAttribute()] short Index] { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        new TLI.IntrinsicAliasInfo get_IndexedItem([System.Runtime.InteropServices.InAttribute()] short TypeInfoNumber);
        
        /// <summary>
        /// TypeInfoName is marshaled in and out as a BSTR, so the caller's variable can hold a
        /// different string after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        new TLI.IntrinsicAliasInfo get_NamedItem([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string TypeInfoName);
    }
}
