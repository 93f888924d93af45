/*
 * Declares COM interfaces for a menu-location object and a collection of them. Neither has a
 * managed body, so the runtime routes every call to the COM object behind the reference. The
 * collection accepts and returns CMenuLocation values, builds new ones from caption, location and
 * condition strings, and can clone itself. Each location can also clone itself and evaluate its
 * condition. Warnings for hidden inherited members and missing XML documentation are switched off
 * for the file.
 */
#pragma warning disable 108, 114, 1591

namespace RalleRix
{
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The flag value 4304 is 4096 + 128 + 64 + 16: dispatchable, non-extensible, dual and hidden.
    /// With ComImport and no InterfaceType attribute, the runtime treats the interface as dual and
    /// binds calls by vtable slot in declaration order, so members must not be reordered, added or
    /// removed.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("D8B428CA-55D5-4191-B062-CA59EE886E25")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CMenuLocation
    {
        /// <summary>
        /// Read-only property with no DispId; it still takes a vtable slot by its position ahead of
        /// IsAvailable.
        /// </summary>
        string Location { get; }
        
        /// <summary>
        /// InternalCall leaves the body to the runtime. Without PreserveSig, a failing HRESULT
        /// comes back as an exception, and the bool result is marshaled from a COM VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        bool IsAvailable();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        CMenuLocation GetClone();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        bool EvaluateCondition();
    }
    
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    [System.Runtime.InteropServices.GuidAttribute("F7E3C50B-22B6-45D7-BBBB-2E5C7BE8BB3E")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _CMenuLocations : System.Collections.IEnumerable
    {
        int Count { get; }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] CMenuLocation MenuLocation);
        
        /// <summary>
        /// Builds a location from two required BSTR strings and returns it. Condition is marked
        /// Optional with no default value, so a C# caller may leave it out.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        CMenuLocation AddMenuLocation([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Location, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Condition);
        
        /// <summary>
        /// Index is passed as a VARIANT, so any value a VARIANT can hold is accepted; what it
        /// selects is up to the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// DispId -4 is the standard new-enum member and function flag 64 hides it. The custom
        /// marshaler wraps the returned IEnumVARIANT as an IEnumerator, which is what lets foreach
        /// run over the collection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cust" +
            "omMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        void Clear();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        CMenuLocations GetClone();
    }
}
