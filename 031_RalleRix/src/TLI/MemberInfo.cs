/*
 * Declares a managed view of an existing dual COM interface describing a single member: its name,
 * help data, parameters, return type, ids, invoke kind, calling convention and custom data.
 * Early-bound calls go through the vtable in declaration order, and late-bound calls go through
 * the DispId values, so reordering members or changing ids breaks one path or the other.
 * Restricted placeholder methods are interleaved with the usable members to hold their slots.
 * Parameters, ReturnType and CustomDataCollection hand back further interfaces, so one MemberInfo
 * leads to the rest of a member's description.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B217747-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface MemberInfo {
        
        /// <summary>
        /// Hidden member that returns this same interface type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        TLI.MemberInfo Me();

        /// <summary>
        /// Hidden and restricted, it still occupies a vtable slot, and removing it would move Name
        /// and every later member onto the wrong slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _placeholder_destructor();
        
        /// <summary>
        /// DispId 0 makes Name the default value for late-bound callers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        string Name { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// Restricted slot holder between Name and HelpContext, and it must stay to keep the later
        /// offsets right.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldHelpString();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        int HelpContext { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        string HelpFile { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// Returns a Parameters collection, which can be enumerated or indexed as declared in
        /// Parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        TLI.Parameters Parameters { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        TLI.VarTypeInfo ReturnType { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        short AttributeMask { get; }
        
        /// <summary>
        /// The callee allocates the array, and it comes back as a SAFEARRAY of BSTRs that the
        /// marshaler copies into a managed string[].
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        short get_AttributeStrings([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_BSTR)] out string[] AttributeArray);
        
        /// <summary>
        /// Restricted slot holder, kept so that Value and the members after it stay aligned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldDescKind();
        
        /// <summary>
        /// Marshaled as UnmanagedType.Struct, that is a VARIANT, which arrives as whatever managed
        /// object matches its variant type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
        object Value { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        int MemberId { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        short VTableOffset { get; }
        
        /// <summary>
        /// Typed as InvokeKinds, whose members are distinct bit values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743822)]
        TLI.InvokeKinds InvokeKind { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743823)]
        TLI.CustomDataCollection CustomDataCollection { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
        TLI.DescKinds DescKind { get; }
        
        /// <summary>
        /// Delivers three results through out parameters, with both names as BSTRs and the ordinal
        /// as a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743825)]
        void GetDllEntry([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string DllName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] out string EntryName, out short Ordinal);
        
        /// <summary>
        /// LCID is optional, and a caller that omits it passes 0 because the compiler fills in the
        /// default value at the call site.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743826)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string get_HelpString([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int LCID);
        
        /// <summary>
        /// Takes the same optional LCID as get_HelpString, which also defaults to 0 when omitted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743827)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string get_HelpStringDll([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.DefaultParameterValueAttribute(0)] int LCID);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743828)]
        int HelpStringContext { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743829)]
        TLI.CallConvs CallConv { get; }
    }
}
