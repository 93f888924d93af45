/*
 * Declares a managed view of an existing dual COM interface describing one parameter: name,
 * optional and default status, default value, type, flags and custom data. Name is the default
 * member both to .NET, through DefaultMember("Name"), and to late-bound callers, through DispId 0.
 * Declaration order fixes the vtable slots, including the restricted placeholders, so members must
 * not be reordered or removed.
 */
namespace TLI {
    using System.Runtime.InteropServices;
    
    
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8B217749-717D-11CE-AB5B-D41203C10000")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Reflection.DefaultMemberAttribute("Name")]
    public interface ParameterInfo {
        
        /// <summary>
        /// Hidden member that returns this same interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        TLI.ParameterInfo Me();

        /// <summary>
        /// Restricted slot holder, and removing it would shift Name and every later member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden | System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _placeholder_destructor();
        
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        string Name { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        bool Optional { get; }
        
        /// <summary>
        /// Restricted slot holder between Optional and VarTypeInfo.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldFlags();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        TLI.VarTypeInfo VarTypeInfo { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        bool Default { get; }
        
        /// <summary>
        /// Returned as a VARIANT (UnmanagedType.Struct) and surfaced as a managed object of
        /// whatever type the variant carries.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        object DefaultValue { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        bool HasCustomData { get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        TLI.CustomDataCollection CustomDataCollection { [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// ParamFlags members are separate bits, so one value can carry several of them at once.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        TLI.ParamFlags Flags { get; }
    }
}
