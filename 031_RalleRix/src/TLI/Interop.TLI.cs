/*
 * Declares managed bindings for a COM component that reads type libraries, so .NET code can load
 * libraries and walk their types through COM calls the runtime generates. TLIApplicationClass is
 * the creatable entry point. Its methods turn a file path, a registry GUID and version, a live
 * object, or a raw ITypeLib or ITypeInfo pointer into TypeLibInfo, TypeInfo or InterfaceInfo
 * wrappers. Its InvokeHook methods call members of any IDispatch object. TypeInfo describes one
 * type, TypeInfos is an indexed, enumerable collection of them, and the enums give the numeric
 * values the component uses. No member has a managed body, so declaration order, DispIds and
 * marshaling attributes form the whole contract, and CS1591 is silenced only across these
 * undocumented declarations.
 */
#pragma warning disable CS1591

namespace TLI
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    ///Wrapper class for COM component 'TLIApplicationClass'.
    ///</summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComImportAttribute()]
    [GuidAttribute("8B21775E-717D-11CE-AB5B-D41203C10000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FAppObject | TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FPreDeclId)]
    public class TLIApplicationClass : TLI._TLIApplication, TLIApplication
    {
        /// <summary>
        /// Returns the component through its TLIApplication interface. FHidden hides it from
        /// type-library browsers, but C# can still call it.
        /// </summary>
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern TLIApplication Me();
        
        /// <summary>
        /// Restricted and hidden, so late-bound clients do not see it. It stays declared so the
        /// member list keeps matching the native interface.
        /// </summary>
        [DispId(1610743809)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void _placeholder_destructor();
        
        /// <summary>
        /// Loads a library from the path, which is marshaled as a BSTR. If the component returns a
        /// failing HRESULT, the runtime raises it as an exception rather than returning it.
        /// </summary>
        [DispId(1610743810)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern TypeLibInfo TypeLibInfoFromFile([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// The argument is marshaled as IDispatch, so the object passed must be able to supply that
        /// interface.
        /// </summary>
        [DispId(1610743811)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern InterfaceInfo InterfaceInfoFromObject([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object);
        
        /// <summary>
        /// Calls a member of an IDispatch object and returns the result as a VARIANT-based object.
        /// NameOrID travels as a VARIANT, so it can hold a member name string or a numeric id, such
        /// as one from InvokeID. ReverseArgList is a by-ref SAFEARRAY of VARIANT, so the array the
        /// caller holds may be updated when the call returns.
        /// </summary>
        [DispId(1610743816)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern object InvokeHook([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object, [In()] [MarshalAs(UnmanagedType.Struct)] object NameOrID, [In()] TLI.InvokeKinds InvokeKind, [In()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] ReverseArgList);
        
        /// <summary>
        /// Same signature as InvokeHook. Within the shown code, the two differ only in the DispId
        /// they call on the component.
        /// </summary>
        [DispId(1610743817)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern object InvokeHookArray([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object, [In()] [MarshalAs(UnmanagedType.Struct)] object NameOrID, [In()] TLI.InvokeKinds InvokeKind, [In()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] ReverseArgList);
        
        /// <summary>
        /// Void-returning form of InvokeHook with identical parameters, so any result the callee
        /// produces is not passed back to the caller.
        /// </summary>
        [DispId(1610743818)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void InvokeHookSub([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object, [In()] [MarshalAs(UnmanagedType.Struct)] object NameOrID, [In()] TLI.InvokeKinds InvokeKind, [In()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] ReverseArgList);
        
        /// <summary>
        /// Void-returning counterpart of InvokeHookArray, taking the same by-ref argument array.
        /// </summary>
        [DispId(1610743819)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void InvokeHookArraySub([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object, [In()] [MarshalAs(UnmanagedType.Struct)] object NameOrID, [In()] TLI.InvokeKinds InvokeKind, [In()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_VARIANT)] ref object[] ReverseArgList);
        
        /// <summary>
        /// Takes the object as IUnknown rather than IDispatch, so it also accepts objects without a
        /// dispatch interface, and returns a TypeInfo.
        /// </summary>
        [DispId(1610743820)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern TypeInfo ClassInfoFromObject([In()] [MarshalAs(UnmanagedType.IUnknown)] object Object);
        
        /// <summary>
        /// Returns an int member id for Name on an IDispatch object. That value fits the NameOrID
        /// parameter of the InvokeHook methods, which takes numbers as well as names.
        /// </summary>
        [DispId(1610743821)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern int InvokeID([In()] [MarshalAs(UnmanagedType.IDispatch)] object Object, [In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Hidden. Expects a raw ITypeInfo passed as IUnknown, such as the object that
        /// TypeInfo.ITypeInfo returns.
        /// </summary>
        [DispId(1610743824)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern TypeInfo TypeInfoFromITypeInfo([In()] [MarshalAs(UnmanagedType.IUnknown)] object ptinfo);
        
        /// <summary>
        /// Counterpart for a raw ITypeLib pointer, also passed as IUnknown.
        /// </summary>
        [DispId(1610743825)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        public virtual extern TypeLibInfo TypeLibInfoFromITypeLib([In()] [MarshalAs(UnmanagedType.IUnknown)] object pITypeLib);
        
        /// <summary>
        /// The GUID is passed as a string and the versions as short, so version numbers above 32767
        /// cannot be expressed. LCID is a full 32-bit int.
        /// </summary>
        [DispId(1610743826)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern TypeLibInfo TypeLibInfoFromRegistry([In()] [MarshalAs(UnmanagedType.BStr)] string TypeLibGuid, [In()] short MajorVersion, [In()] short MinorVersion, [In()] int LCID);
        
        /// <summary>
        /// The record VARIANT is passed by ref, so the native side gets a pointer to the caller's
        /// variant rather than a value parameter.
        /// </summary>
        [DispId(1610743827)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern TypeInfo TypeInfoFromRecordVariant([In()] [MarshalAs(UnmanagedType.Struct)] ref object RecordVariant);
        
        /// <summary>
        /// get_, let_ and set_RecordField share one DispId because they are the read, value-assign
        /// and reference-assign accessors of a single COM property, and SpecialName marks them as
        /// accessors. RecordVariant is In and Out by ref, so the caller's variant can change on
        /// return.
        /// </summary>
        [DispId(1610743828)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern object get_RecordField([In()] [MarshalAs(UnmanagedType.Struct)] [Out()] ref object RecordVariant, [In()] [MarshalAs(UnmanagedType.BStr)] ref string FieldName);
        
        /// <summary>
        /// Value-assign accessor. The last parameter, retVal, carries the value going in, and the
        /// method returns nothing.
        /// </summary>
        [DispId(1610743828)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern void let_RecordField([In()] [MarshalAs(UnmanagedType.Struct)] [Out()] ref object RecordVariant, [In()] [MarshalAs(UnmanagedType.BStr)] ref string FieldName, [In()] [MarshalAs(UnmanagedType.Struct)] ref object retVal);
        
        /// <summary>
        /// Reference-assign accessor with the same parameters as let_RecordField. Picking this one
        /// rather than let_ selects put-by-reference instead of put on the COM side.
        /// </summary>
        [DispId(1610743828)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        public virtual extern void set_RecordField([In()] [MarshalAs(UnmanagedType.Struct)] [Out()] ref object RecordVariant, [In()] [MarshalAs(UnmanagedType.BStr)] ref string FieldName, [In()] [MarshalAs(UnmanagedType.Struct)] ref object retVal);
    }
    
    /// <summary>
    /// Sequential values 0 to 3 that must equal the component's own numbering, so the members must
    /// not be renumbered.
    /// </summary>
    public enum TliCustomFilterAction
    {
        
        tliCfaLeave = 0,
        
        tliCfaDuplicate = 1,
        
        tliCfaExtract = 2,
        
        tliCfaDelete = 3,
    }
    
    /// <summary>
    /// HRESULT values the component can report, running one apart from -2147220991 up to
    /// -2147220976. Compare a caught COMException's HResult with these members to tell the errors
    /// apart.
    /// </summary>
    public enum TliErrors
    {
        
        tliErrNoCurrentTypelib = -2147220991,
        
        tliErrCantLoadLibrary = -2147220990,
        
        tliErrTypeLibNotRegistered = -2147220989,
        
        tliErrSearchResultsChanged = -2147220988,
        
        tliErrNotApplicable = -2147220987,
        
        tliErrIncompatibleData = -2147220986,
        
        tliErrIncompatibleSearchType = -2147220985,
        
        tliErrIncompatibleTypeKind = -2147220984,
        
        tliErrInaccessibleImportLib = -2147220983,
        
        tliErrNoDefaultValue = -2147220982,
        
        tliErrDataNotAvailable = -2147220981,
        
        tliErrNotAnEntryPoint = -2147220980,
        
        tliErrStopFiltering = -2147220979,
        
        tliErrArrayBoundsNotAvailable = -2147220978,
        
        tliErrSearchResultsNotSorted = -2147220977,
        
        tliErrTypeNotArray = -2147220976,
    }
    
    public enum TliItemDataTypes
    {
        
        tliIdtMemberID = 0,
        
        tliIdtInvokeKinds = 1,
    }
    
    /// <summary>
    /// Bit flags that callers combine with OR to choose which kinds of entries a search covers.
    /// </summary>
    public enum TliSearchTypes
    {
        
        /// <summary>
        /// 4096 lies above every other member's bit, so tliStAll does not include it.
        /// </summary>
        tliStDefault = 4096,
        
        tliStClasses = 1,
        
        tliStEvents = 2,
        
        tliStConstants = 4,
        
        tliStDeclarations = 8,
        
        tliStAppObject = 16,
        
        tliStRecords = 32,
        
        tliStIntrinsicAliases = 64,
        
        tliStUnions = 128,
        
        /// <summary>
        /// 239 = 1+2+4+8+32+64+128, which is every low flag except tliStAppObject (16). tliStAll |
        /// tliStAppObject gives 255.
        /// </summary>
        tliStAll = 239,
    }
    
    /// <summary>
    /// Mirrors the standard VARIANT type codes: base types in the low values, plus modifier bits
    /// from VT_VECTOR upward that are combined with a base type using OR.
    /// </summary>
    public enum TliVarType
    {
        
        VT_EMPTY = 0,
        
        VT_NULL = 1,
        
        VT_I2 = 2,
        
        VT_I4 = 3,
        
        VT_R4 = 4,
        
        VT_R8 = 5,
        
        VT_CY = 6,
        
        VT_DATE = 7,
        
        VT_BSTR = 8,
        
        VT_DISPATCH = 9,
        
        VT_ERROR = 10,
        
        VT_BOOL = 11,
        
        VT_VARIANT = 12,
        
        VT_UNKNOWN = 13,
        
        VT_DECIMAL = 14,
        
        VT_I1 = 16,
        
        VT_UI1 = 17,
        
        VT_UI2 = 18,
        
        VT_UI4 = 19,
        
        VT_I8 = 20,
        
        VT_UI8 = 21,
        
        VT_INT = 22,
        
        VT_UINT = 23,
        
        VT_VOID = 24,
        
        VT_HRESULT = 25,
        
        VT_PTR = 26,
        
        VT_SAFEARRAY = 27,
        
        VT_CARRAY = 28,
        
        VT_USERDEFINED = 29,
        
        VT_LPSTR = 30,
        
        VT_LPWSTR = 31,
        
        VT_RECORD = 36,
        
        VT_FILETIME = 64,
        
        VT_BLOB = 65,
        
        VT_STREAM = 66,
        
        VT_STORAGE = 67,
        
        VT_STREAMED_OBJECT = 68,
        
        VT_STORED_OBJECT = 69,
        
        VT_BLOB_OBJECT = 70,
        
        VT_CF = 71,
        
        VT_CLSID = 72,
        
        /// <summary>
        /// Modifier bit, not a type on its own. It is OR-ed onto a base type such as VT_I4.
        /// </summary>
        VT_VECTOR = 4096,
        
        /// <summary>
        /// For example, VT_ARRAY | VT_BSTR is 8192 + 8 = 8200, a SAFEARRAY of strings.
        /// </summary>
        VT_ARRAY = 8192,
        
        /// <summary>
        /// For example, VT_BYREF | VT_I4 is 16384 + 3 = 16387, a reference to a 32-bit integer.
        /// </summary>
        VT_BYREF = 16384,
        
        VT_RESERVED = 32768,
    }
    
    public enum TliWindowTypes
    {
        
        tliWtListBox = 0,
        
        tliWtComboBox = 1,
    }
    
    /// <summary>
    /// Type attribute bits. The single-bit members from 1 to 16384 combine by OR, and the members
    /// after TYPEFLAG_FPROXY are precomputed masks of them.
    /// </summary>
    public enum TypeFlags
    {
        
        TYPEFLAG_NONE = 0,
        
        TYPEFLAG_FAPPOBJECT = 1,
        
        TYPEFLAG_FCANCREATE = 2,
        
        TYPEFLAG_FLICENSED = 4,
        
        TYPEFLAG_FPREDECLID = 8,
        
        TYPEFLAG_FHIDDEN = 16,
        
        TYPEFLAG_FCONTROL = 32,
        
        TYPEFLAG_FDUAL = 64,
        
        TYPEFLAG_FNONEXTENSIBLE = 128,
        
        TYPEFLAG_FOLEAUTOMATION = 256,
        
        TYPEFLAG_FRESTRICTED = 512,
        
        TYPEFLAG_FAGGREGATABLE = 1024,
        
        TYPEFLAG_FREPLACEABLE = 2048,
        
        TYPEFLAG_FDISPATCHABLE = 4096,
        
        TYPEFLAG_FREVERSEBIND = 8192,
        
        TYPEFLAG_FPROXY = 16384,
        
        /// <summary>
        /// 528 = 512 + 16, which is FRESTRICTED | FHIDDEN.
        /// </summary>
        TYPEFLAG_DEFAULTFILTER = 528,
        
        /// <summary>
        /// 1599 = 1024+512+32+16+8+4+2+1, combining FAGGREGATABLE, FRESTRICTED, FCONTROL, FHIDDEN,
        /// FPREDECLID, FLICENSED, FCANCREATE and FAPPOBJECT.
        /// </summary>
        TYPEFLAG_COCLASSATTRIBUTES = 1599,
        
        /// <summary>
        /// 31696 = 16384+8192+4096+2048+512+256+128+64+16, combining FPROXY, FREVERSEBIND,
        /// FDISPATCHABLE, FREPLACEABLE, FRESTRICTED, FOLEAUTOMATION, FNONEXTENSIBLE, FDUAL and
        /// FHIDDEN.
        /// </summary>
        TYPEFLAG_INTERFACEATTRIBUTES = 31696,
        
        /// <summary>
        /// 23184 = 16384+4096+2048+512+128+16, which is the interface mask minus FREVERSEBIND,
        /// FOLEAUTOMATION and FDUAL (31696 - 8192 - 256 - 64).
        /// </summary>
        TYPEFLAG_DISPATCHATTRIBUTES = 23184,
        
        /// <summary>
        /// This mask and the four after it equal TYPEFLAG_DEFAULTFILTER (528). A C# switch cannot
        /// give them separate case labels, and converting 528 to a string can yield any of the six
        /// names.
        /// </summary>
        TYPEFLAG_ALIASATTRIBUTES = 528,
        
        TYPEFLAG_MODULEATTRIBUTES = 528,
        
        TYPEFLAG_ENUMATTRIBUTES = 528,
        
        TYPEFLAG_RECORDATTRIBUTES = 528,
        
        TYPEFLAG_UNIONATTRIBUTES = 528,
    }
    
    /// <summary>
    ///TypeInfo Interface
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("8B217759-717D-11CE-AB5B-D41203C10000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface TypeInfo
    {
        
        /// <summary>
        /// A ComImport interface binds its members to native vtable slots by declaration order.
        /// Adding, removing or reordering members here misroutes calls, which is why the hidden and
        /// restricted entries stay in place.
        /// </summary>
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        TypeInfo Me();
        
        [DispId(1610743809)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void _placeholder_destructor();
        
        /// <summary>
        /// DispId 0 makes Name the default member, the one a late-bound client reads when it uses
        /// the object as a plain value.
        /// </summary>
        [DispId(0)] string Name
        {
            
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743811)]
        string GUID
        {
            
            [DispId(1610743811)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Restricted, with no parameters or result. It must keep its position so the members after
        /// it keep theirs.
        /// </summary>
        [DispId(1610743812)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldHelpString();
        
        [DispId(1610743813)]
        int HelpContext
        {
            
            [DispId(1610743813)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743814)]
        string HelpFile
        {
            
            [DispId(1610743814)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743815)]
        short AttributeMask
        {
            
            [DispId(1610743815)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// IndexerName publishes this indexer as AttributeStrings for languages that call it by
        /// name. The key is a string array marshaled as a SAFEARRAY of BSTR, and the result is a
        /// short.
        /// </summary>
        [IndexerNameAttribute("AttributeStrings")]
        [DispId(1610743816)]
        short this[[MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] string[] AttributeArray] {
            
            [DispId(1610743816)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743817)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted)]
        void _OldTypeKind();
        
        [DispId(1610743818)]
        string TypeKindString
        {
            
            [DispId(1610743818)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Same short type and name as the parameter of TypeInfos.get_IndexedItem.
        /// </summary>
        [DispId(1610743819)]
        short TypeInfoNumber
        {
            
            [DispId(1610743819)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743820)]
        InterfaceInfo VTableInterface
        {
            
            [DispId(1610743820)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Declared as a get_ method rather than an indexed property, so C# calls
        /// get_GetMember(index) directly. Index is marshaled as a VARIANT, so any value that
        /// converts to one, such as a number or a string, can be passed.
        /// </summary>
        [DispId(1610743821)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        MemberInfo get_GetMember([In()] [MarshalAs(UnmanagedType.Struct)] object Index);
        
        [DispId(1610743822)]
        Members Members
        {
            
            [DispId(1610743822)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743823)]
        TypeLibInfo Parent
        {
            
            [DispId(1610743823)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743824)]
        Interfaces Interfaces
        {
            
            [DispId(1610743824)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743825)]
        InterfaceInfo DefaultInterface
        {
            
            [DispId(1610743825)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743826)]
        InterfaceInfo DefaultEventInterface
        {
            
            [DispId(1610743826)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743827)]
        TypeKinds TypeKind
        {
            
            [DispId(1610743827)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743828)]
        VarTypeInfo ResolvedType
        {
            
            [DispId(1610743828)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743829)]
        CustomDataCollection CustomDataCollection
        {
            
            [DispId(1610743829)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// LCID is optional with default 0, so get_HelpString() compiles without an argument and
        /// sends 0.
        /// </summary>
        [DispId(1610743830)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        string get_HelpString([In()] [Optional()] [DefaultParameterValue(0)] int LCID);
        
        /// <summary>
        /// Hands out the native ITypeInfo as IUnknown. TLIApplicationClass.TypeInfoFromITypeInfo
        /// accepts such an object back.
        /// </summary>
        [DispId(1610743831)]
        object ITypeInfo
        {
            
            [DispId(1610743831)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
            get;
        }
        
        [DispId(1610743832)]
        short MajorVersion
        {
            
            [DispId(1610743832)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(1610743833)]
        short MinorVersion
        {
            
            [DispId(1610743833)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Same optional LCID pattern as get_HelpString: omitting the argument sends 0.
        /// </summary>
        [DispId(1610743834)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        string get_HelpStringDll([In()] [Optional()] [DefaultParameterValue(0)] int LCID);
        
        [DispId(1610743835)]
        int HelpStringContext
        {
            
            [DispId(1610743835)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    ///TypeInfos Interface
    /// </summary>
    [ComImportAttribute()]
    [GuidAttribute("8B21775A-717D-11CE-AB5B-D41203C10000")]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface TypeInfos : _BaseTypeInfos
    {
        
        /// <summary>
        /// The vtable-order rule noted for TypeInfo applies here too, so Me and the restricted
        /// entry must stay ahead of the other members.
        /// </summary>
        [DispId(1610743808)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        TypeInfos Me();
        
        [DispId(1610743809)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FRestricted | System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        void _placeholder_destructor();
        
        /// <summary>
        /// DispId -4 is the standard new-enum id. The custom marshaler converts the returned COM
        /// enumerator into an IEnumerator so foreach works, and new hides the base interface's
        /// GetEnumerator for calls made through TypeInfos.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cus" +
            "tomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        [DispId(-4)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Count is a short, so it cannot report more than 32767 items.
        /// </summary>
        [DispId(1610743811)]
        short Count
        {
            
            [DispId(1610743811)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Default member (DispId 0) keyed by a short, so a caller holding an int index must cast
        /// it.
        /// </summary>
        [DispId(0)] TypeInfo this[[In()] short Index] {
            
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImplAttribute(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Takes a TypeInfoNumber, the same short value TypeInfo.TypeInfoNumber reports, rather
        /// than the indexer's Index.
        /// </summary>
        [DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        TypeInfo get_IndexedItem([In()] short TypeInfoNumber);
        
        /// <summary>
        /// The name is passed by ref with In and Out, so the caller's string variable can be
        /// replaced when the call returns. Pass a local copy if the original value must stay
        /// unchanged.
        /// </summary>
        [DispId(1610809346)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        TypeInfo get_NamedItem([In()] [MarshalAs(UnmanagedType.BStr)] [Out()] ref string TypeInfoName);
    }
}
#pragma warning restore CS1591
