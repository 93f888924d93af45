/*
 * Declares managed views of COM components so .NET code can call them. Every type carries
 * ComImport and a GUID, and every member is either an interface member or an extern method,
 * property or event with no body. Each call is therefore forwarded by the runtime to the COM
 * object rather than run in managed code. Values cross the boundary according to their MarshalAs
 * settings: strings as BSTRs, plain objects as VARIANTs, and interface references as COM interface
 * pointers, with MSXML2 DOM types carrying XML. Two collection classes expose a DISPID -4
 * enumerator that is converted into an IEnumerator so foreach works, and one class raises events
 * through a COM source interface.
 */
namespace GarnoVo {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// FDual lets clients bind either through the vtable or through IDispatch. FNonExtensible tells
    /// IDispatch callers that no members exist beyond those listed, and FHidden keeps the interface
    /// out of type-library browsers. On the vtable path, methods map to slots in declaration order,
    /// so Send must stay ahead of OpenMailItem.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("4943D7FA-B80D-4684-A9A5-DE4FBF327AD8")]
    public interface _CSendEmail {
        
        /// <summary>
        /// This interface does not preserve signatures, so a failing HRESULT from the COM side is
        /// thrown as an exception rather than returned as false. The bool is the method's COM
        /// return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        bool Send();
        
        /// <summary>
        /// Late-bound callers reach this member by its DispId, so the value must match the
        /// component's type library. Renaming the C# method does not change what gets called.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        bool OpenMailItem();
    }
    
    /// <summary>
    /// The GUID is the interface ID the runtime queries for when a COM object is cast to this type.
    /// Changing it makes the cast fail even if the members still match.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("6133DE03-38F8-44C6-9FCA-4C1D460E6B34")]
    public interface _CSendMessenger {
        
        /// <summary>
        /// This Send belongs to a different interface from _CSendEmail.Send and has its own DispId.
        /// A caller holding a COM object must cast to the interface it wants before calling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        bool Send();
    }
}

namespace PelvaTix {
    using System;
    using System.Runtime.InteropServices;
    using EvmeVio;
    using LormeVio;
    using MSXML2;
    

    
    /// <summary>
    /// With ComImport and FCanCreate, using new on this class creates the COM object whose class ID
    /// is the GUID. ClassInterfaceType.None means no class interface is generated, so clients reach
    /// members through the implemented interfaces.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("5368D259-3553-4245-AF09-A4CF1300BB1B")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CAddonFactoryClass : _CAddonFactory, CAddonFactory {
        
        /// <summary>
        /// Filename goes over as a BSTR. Document is in/out and optional: a reference passed in can
        /// be replaced by the callee, so read the variable again after the call. The result is an
        /// IAddon interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        public virtual extern IAddon CreateAddonFromFile([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMDocument2 Document);
        
        /// <summary>
        /// Same pairing as CreateAddonFromFile, but the first argument is XML text rather than a
        /// path. Document is handled the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        public virtual extern IAddon CreateAddonFromXML([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string XML, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMDocument2 Document);
        
        /// <summary>
        /// Unlike the other two factory methods, Document is in-only. If the callee replaces the
        /// reference, the replacement is not copied back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        public virtual extern IAddon CreateAddonFromDocument([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLDOMDocument2 Document);
    }



    
    /// <summary>
    /// Creatable COM class. Its members take add-on objects or IDs and report a bool, some
    /// returning extra data through ref parameters.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("292FE030-AAB5-4758-A5F7-14DD237192A6")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CAddonWebStatusClass : _CAddonWebStatus, CAddonWebStatus {
        
        /// <summary>
        /// The add-on is passed as an in-only interface pointer and no argument is ref, so the bool
        /// is the only direct output of this call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern bool FetchAddonWebStatus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IAddon Addon);
        
        /// <summary>
        /// WebStatusCollection is in/out and not optional, so the caller must supply a variable.
        /// That variable can hold a different collection reference on return. Addons is passed
        /// in-only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        public virtual extern bool GetMultipleAddonWebStatus([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IAddons Addons, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection WebStatusCollection);
        
        /// <summary>
        /// DevCode is an in/out BSTR, so a new string can come back in the caller's variable.
        /// AddonGUID is passed as text, not as a System.Guid.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        public virtual extern bool CanLinkThisAddon([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string AddonGUID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string DevCode);
    }
    
    /// <summary>
    /// Implementing System.Collections.IEnumerable lets C# iterate this COM collection with foreach
    /// through the public GetEnumerator below.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("C6B72CFD-E7B5-49F7-A29F-34F8EADA8CC9")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CAddonsClass : _CAddons, CAddons, _IAddons, System.Collections.IEnumerable {
        /// <summary>
        /// The getter is extern and carries no DispId, so it binds through the slot of the
        /// interface property it implements.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// DispId -4 is the standard COM ID for a collection's enumerator. The custom marshaler
        /// wraps the returned IEnumVARIANT as an IEnumerator, so foreach yields items typed as
        /// object that need a cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, C" +
            "ulture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Returns an IAddons interface pointer. This DispId value also appears on members of other
        /// classes here, which is allowed because DispIds need only be unique within one interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern IAddons GetIAddons();
        
        /// <summary>
        /// All four arguments are passed by reference. Key, Before and After are VARIANTs marked
        /// Optional. Callers normally pass Type.Missing for the ones they skip, so the COM side
        /// sees them as omitted. Item is in/out too, so the callee may replace the reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IAddon Item, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Key, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Before, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object After);
        
        /// <summary>
        /// Index travels as a VARIANT by reference. Its runtime type decides how the COM side
        /// interprets it, and the same convention holds for Item and Exists.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Uses the same ref VARIANT index as Remove and returns the matching element as an IAddon
        /// interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IAddon Item([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Takes the same ref VARIANT index as Item and Remove and returns a bool instead of an
        /// element.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Exists([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Index);
        
        /// <summary>
        /// Takes no arguments and returns nothing. Any failure reported by the COM side arrives as
        /// an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        /// <summary>
        /// Explicit implementation, so calls made through an _IAddons reference bind to that
        /// interface's own enumerator slot. The public GetEnumerator above serves IEnumerable and
        /// foreach, and both use the same marshaler.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, C" +
            "ulture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        extern System.Collections.IEnumerator EvmeVio._IAddons.GetEnumerator();
    }
    
    /// <summary>
    /// Creatable COM class that also implements _IXMLSerializable. It can be written to and read
    /// from MSXML DOM elements.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("10D8BFEE-A9EE-4CCA-8A2D-39CDBB138B25")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CBasicAddonInfoClass : _CBasicAddonInfo, CBasicAddonInfo, _IXMLSerializable, _IBasicAddonInfo {
        
        /// <summary>
        /// Element is in/out and the method also returns an IXMLDOMElement. Callers should use the
        /// returned reference rather than assume it is the one passed in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        
        /// <summary>
        /// Returns nothing. Element is in/out, so the reference the caller passed can be replaced
        /// on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
    
    /// <summary>
    /// Collection class combining _IBasicAddonInfos with XML serialization and IEnumerable. It
    /// declares separate extern members for Add, Remove and Clear on different interfaces.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("3C0E9DDC-CB8C-447F-9057-C2A09719DDBB")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CBasicAddonInfosClass : _CBasicAddonInfos, CBasicAddonInfos, _IXMLSerializable, _IBasicAddonInfos, System.Collections.IEnumerable {
        
        /// <summary>
        /// Unlike CAddonsClass.Add, the argument is in-only and there are no key or position
        /// arguments. This member carries a DispId, while the Add declared further down does not.
        /// Both are separate extern bindings to different interface slots.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern void IBasicAddonInfos_Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IBasicAddonInfo AddonInfo);
        
        /// <summary>
        /// Index is a VARIANT passed by value, not by reference as in CAddonsClass.Remove, so
        /// nothing is written back to the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        public virtual extern void IBasicAddonInfos_Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// DISPID -4 marks this as the COM enumerator, and TypeLibFuncFlags.FHidden hides it from
        /// browsers. The custom marshaler turns the returned IEnumVARIANT into an IEnumerator for
        /// foreach.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, C" +
            "ulture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Shares its DispId value with FetchAddonWebStatus and GetIAddons. That is valid because
        /// each sits on a different interface and DispIds are resolved per interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern void IBasicAddonInfos_Clear();
        
        /// <summary>
        /// Same contract as CBasicAddonInfoClass.XMLSerialize: Element is in/out and a separate
        /// element reference is returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        
        /// <summary>
        /// Same contract as CBasicAddonInfoClass.XMLDeserialize: Element is in/out and nothing is
        /// returned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IXMLDOMElement Element);
        
        /// <summary>
        /// Has no DispId attribute, so it binds through the vtable slot of the interface method it
        /// implements rather than by dispatch ID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IBasicAddonInfo AddonInfo);
        
        /// <summary>
        /// Index is an in-only VARIANT here, matching IBasicAddonInfos_Remove rather than
        /// CAddonsClass.Remove.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        /// <summary>
        /// Explicit, hidden implementation for calls through an _IBasicAddonInfos reference. It
        /// uses the same marshaler as the public enumerator.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, C" +
            "ulture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        extern System.Collections.IEnumerator EvmeVio._IBasicAddonInfos.GetEnumerator();
        
        /// <summary>
        /// Parameterless and bodiless like IBasicAddonInfos_Clear, but bound to a different
        /// interface slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
    }
    
    /// <summary>
    /// Creatable COM class with a single method. It takes a BSTR list, a collection passed by
    /// reference and an optional progress object.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("510EF7A3-FC24-43F0-AC1D-622C54D0EAD7")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CManageOldAddonsClass : _CManageOldAddons, CManageOldAddons {
        
        /// <summary>
        /// The IDs arrive as one BSTR, not as an array. Addons is a required in/out CAddons
        /// reference that can be replaced on return. Progress is in/out and optional, so callers
        /// that do not track progress pass Type.Missing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern bool DisableAddons([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pListAddonIdToDisable, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref CAddons Addons, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.OptionalAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IProgress Progress);
    }
    
    /// <summary>
    /// ComSourceInterfaces names the COM event source interface, and the trailing \0 terminates the
    /// attribute's list of names. Implementing __CPubBrowserHelper_Event turns that source into the
    /// .NET events declared at the bottom of the class.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("2F1FBA6E-94BC-4819-8F63-A4B9D6048AE1")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("PelvaTix.__CPubBrowserHelper\0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CPubBrowserHelperClass : _CPubBrowserHelper, CPubBrowserHelper, __CPubBrowserHelper_Event {
        
        /// <summary>
        /// Implemented explicitly because the class also declares an event named DisplayBrowser,
        /// and C# does not allow a method and an event with the same name in one class. Call it
        /// through a _CPubBrowserHelper reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        extern void _CPubBrowserHelper.DisplayBrowser();
        
        /// <summary>
        /// Explicit for the same reason as DisplayBrowser: the class has an event named
        /// DisplayVideo, so this method is reachable only through a _CPubBrowserHelper cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        extern void _CPubBrowserHelper.DisplayVideo();
        
        /// <summary>
        /// ID is passed as a plain int and ProjectName as a BSTR. The result comes back as a BSTR
        /// converted to a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        public virtual extern string GetText([System.Runtime.InteropServices.InAttribute()] int ID, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ProjectName);
        
        /// <summary>
        /// Takes no arguments and returns a BSTR converted to a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        public virtual extern string GetPictureSuffix();
        /// <summary>
        /// Adding a handler makes the runtime subscribe to the COM object's event source, and
        /// removing it ends that subscription. Remove handlers when done so the COM connection is
        /// released.
        /// </summary>
        public virtual extern event __CPubBrowserHelper_DisplayBrowserEventHandler DisplayBrowser;
        /// <summary>
        /// Subscribes the same way as DisplayBrowser. It shares its name with the explicitly
        /// implemented DisplayVideo method, which is why that method is only callable through the
        /// interface.
        /// </summary>
        public virtual extern event __CPubBrowserHelper_DisplayVideoEventHandler DisplayVideo;
    }
}
