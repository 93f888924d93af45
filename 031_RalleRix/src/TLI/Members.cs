/*
 * Declares a managed view of an existing dual COM interface for the member list of a type. It can
 * be enumerated, indexed by a short or counted. FuncFilter and VarFilter are the only settable
 * properties here; they are read and written on the COM object and hold state between calls.
 * GetFilteredMembers returns a SearchResults collection, while GetFilteredMembersDirect is handed
 * a window handle and returns a short. As with the other interfaces, declaration order fixes
 * vtable slots and the DispId values fix late-bound calls, so neither may be changed.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B217748-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Members : System.Collections.IEnumerable {
        
        /// <summary>
        /// Hidden member that returns this same interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        TLI.Members Me();

        /// <summary>
        /// Restricted slot holder, kept so that the enumerator and the later members sit at the
        /// correct vtable offsets.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _placeholder_destructor();
        
        /// <summary>
        /// The new modifier replaces IEnumerable.GetEnumerator with the COM enumerator at DispId
        /// -4. The custom marshaler turns the IEnumVARIANT into an IEnumerator, which lets foreach
        /// walk the members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Default member (DispId 0), indexed by a 16-bit short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        TLI.MemberInfo this[[System.Runtime.InteropServices.InAttribute()] short Index] { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        short Count { get; }
        
        /// <summary>
        /// A read and write pair sharing one DispId, as COM property get and put do.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        TLI.FuncFlags FuncFilter { get; [param: System.Runtime.InteropServices.InAttribute()] set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        TLI.VarFlags VarFilter { get; [param: System.Runtime.InteropServices.InAttribute()] set; }

        /// <summary>
        /// Restricted slot holder between the filter properties and the filtering methods.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldFillList();
        
        /// <summary>
        /// ShowUnderscore is optional, and the compiler passes false at the call site when it is
        /// omitted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        TLI.SearchResults get_GetFilteredMembers([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool ShowUnderscore);
        
        /// <summary>
        /// hWnd is passed as a 32-bit int. Omitted arguments become tliWtListBox, tliIdtMemberID
        /// and false, which the compiler fills in from the DefaultParameterValue attributes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
        short GetFilteredMembersDirect([System.Runtime.InteropServices.InAttribute()] int hWnd, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(TLI.TliWindowTypes.tliWtListBox)] TLI.TliWindowTypes WindowType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(TLI.TliItemDataTypes.tliIdtMemberID)] TLI.TliItemDataTypes ItemDataType, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool ShowUnderscore);
    }
}
