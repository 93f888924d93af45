/*
 * Declares a managed view of an existing dual COM interface for a member's parameter list. It can
 * be enumerated, indexed by a short, and asked for three counts: all parameters, optional ones and
 * ones with defaults. Vtable slots follow declaration order and late binding follows the DispId
 * values, so both must stay as they are.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B21774A-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Parameters : System.Collections.IEnumerable {
        
        /// <summary>
        /// Hidden member that returns this same interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        TLI.Parameters Me();

        /// <summary>
        /// Restricted slot holder that keeps the enumerator and later members at their vtable
        /// offsets.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _placeholder_destructor();
        
        /// <summary>
        /// DispId -4 is the enumeration id, and the custom marshaler adapts the COM IEnumVARIANT to
        /// IEnumerator so foreach works.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Default member (DispId 0), indexed by a 16-bit short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        TLI.ParameterInfo this[[System.Runtime.InteropServices.InAttribute()] short Index] { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Count, OptionalCount and DefaultCount are all shorts, so none can exceed 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        short Count { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        short OptionalCount { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        short DefaultCount { get; }
    }
}
