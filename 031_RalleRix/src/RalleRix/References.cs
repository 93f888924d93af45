/*
 * Declares managed wrappers for COM classes so .NET code can create and call them. Each class is
 * tied to its COM class by the GUID in its attributes. Every member is an extern InternalCall with
 * no managed body: the runtime forwards each call to the COM object through the interfaces the
 * class lists. No class has fields, so all state lives in the COM object. Collections are
 * enumerated through a DispId -4 member that the runtime turns into an IEnumerator, so foreach
 * works, and CParamEditorParametersClass maps COM events onto .NET events.
 */
namespace RalleRix {
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with ClassInterfaceType.None means no class interface is generated, so members are
    /// reached only through the interfaces listed after the colon. FCanCreate marks the class as
    /// creatable in its type library. Constructing it with new makes the runtime create the COM
    /// object from the GUID.
    /// </summary>
    [ComImport()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("2F26BA7F-03D1-45BB-A763-5C49E59A0C6C")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CModulesClass : _CModules, CModules, _ISyncMultiStepAction, System.Collections.IEnumerable {
        /// <summary>
        /// DispId -4 is the standard COM enumeration member, and FHidden keeps it out of type
        /// browsers. The custom marshaler wraps the returned IEnumVARIANT as an IEnumerator. Its
        /// assembly-qualified name is resolved by the runtime, so the split string must join back
        /// exactly or the call fails when marshaled.
        /// </summary>
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3" +
            "a")]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Module is passed by ref with In and Out, so the caller must pass a variable. After the
        /// call that variable may hold whatever reference the COM side writes back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref IModule Module);
        
        /// <summary>
        /// An object marshaled as UnmanagedType.Struct travels as a VARIANT. Which kinds of Index
        /// value are accepted is decided on the COM side, not here. Like Module in Add, it is ref,
        /// so the caller's variable can be rewritten.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Struct)] ref object Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        /// <summary>
        /// The ModulesSortMember value crosses as its underlying integer, so an integer cast to the
        /// enum that has no named member still reaches the COM side unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Sort([In()] ModulesSortMember SortMember);
        
        /// <summary>
        /// The bool result is produced by the COM object; a failing HRESULT surfaces as a thrown
        /// exception rather than as false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Refresh();
        
        /// <summary>
        /// The BSTR result is copied into a managed string by the runtime, which also frees the
        /// native BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetCatalogPath();
        
        /// <summary>
        /// Unlike the members above, Execute has no DispId. The runtime binds it by name to the
        /// matching member of an interface the class lists. Progress is passed by value here, while
        /// Step is a plain int.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In()] [MarshalAsAttribute(UnmanagedType.Interface)] LormeVio.IProgress Progress, [In()] int Step);
    }
    
    /// <summary>
    /// Unlike its neighbours, this class lacks FCanCreate, so its type library does not mark it
    /// creatable. CParamEditorParameter references come back from the Add and GetParameter methods
    /// of CParamEditorParametersClass.
    /// </summary>
    [ComImport()]
    [ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("7CBBB313-531E-4C6D-9AAB-D091857C50F9")]
    public class CParamEditorParameterClass : _CParamEditorParameter, CParamEditorParameter {
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsAvailableDisconnected();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RevertChange();
        
        /// <summary>
        /// The three Has checks each send one BSTR argument and return the COM side's bool. A null
        /// string is marshaled as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool HasEdition([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Edition);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool HasProduct([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Product);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809390)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool HasDBMS([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string DBMS);
        
        /// <summary>
        /// Both strings go across as BSTRs, in the order Value then Description; swapping the
        /// arguments would not be caught, since both are strings.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AddValueListItem([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Value, [In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Description);
        /// <summary>
        /// These four properties have only InternalCall getters, so code that assigns to them
        /// through this class does not compile.
        /// </summary>
        public virtual extern RalleRix.DataLocationEnum DataLocation { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.ParameterSourceTypeEnum SourceType { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// SourceValue and Value are object-typed, so their contents arrive as VARIANTs converted
        /// by the runtime. The caller must check the runtime type before casting.
        /// </summary>
        public virtual extern object SourceValue { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern object Value { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
    
    /// <summary>
    /// ComSourceInterfaces takes a list of fully qualified interface names, each separated and
    /// ended by a null character, hence the trailing \0. The runtime uses the named interface to
    /// attach .NET event handlers to the COM object's connection point.
    /// </summary>
    [ComImport()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("070ED36F-A329-4F07-BBEA-6288882E00A1")]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("RalleRix.__CParamEditorParameters\0")]
    public class CParamEditorParametersClass : _CParamEditorParameters, CParamEditorParameters, __CParamEditorParameters_Event, LormeVio._ISyncAction, System.Collections.IEnumerable {
        /// <summary>
        /// Same enumeration mapping as in CModulesClass. It is what lets foreach walk the
        /// parameters.
        /// </summary>
        [return: MarshalAsAttribute(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3" +
            "a")]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// get_ExecuteExclusive and set_ExecuteExclusive share DispId 1745027075 because they are
        /// the read and write halves of one COM property. SpecialName marks them as accessor
        /// methods rather than an ordinary C# property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027075)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern bool get_ExecuteExclusive();
        
        /// <summary>
        /// The setter takes its bool by ref with In and Out, so callers must pass a variable, not a
        /// literal.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027075)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern void set_ExecuteExclusive([In()] [Out()] ref bool p0);
        
        /// <summary>
        /// IconData takes arguments, which a C# named property cannot express, so it is exposed as
        /// a get_ method. SubCategory is Optional with a DefaultParameterValue, so callers may omit
        /// it and the stored default is sent instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027073)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        public virtual extern string get_IconData([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Category, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] [DefaultParameterValueAttribute("")] string SubCategory);
        
        /// <summary>
        /// InsertAfter is optional, defaulting to 0 when left out. The result is a
        /// CParamEditorParameter interface reference produced by the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern CParamEditorParameter Add([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Key, [Optional()] [In()] [DefaultParameterValueAttribute(0)] int InsertAfter);
        
        /// <summary>
        /// SourceValue and Name are required BSTRs. RegistryBase may be omitted, in which case its
        /// declared default is passed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern CParamEditorParameter GetParameter([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string SourceValue, [In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Name, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] [DefaultParameterValueAttribute("")] string RegistryBase);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SelectParameter([In()] [MarshalAsAttribute(UnmanagedType.Interface)] CParamEditorParameter Parameter);
        
        /// <summary>
        /// All three filters are optional BSTRs. The matches come back as a VBA.Collection, not as
        /// an IEnumerable of CParamEditorParameter, so items are read as objects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern VBA.Collection Find([Optional()] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] [DefaultParameterValueAttribute("")] string ParameterName, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] [DefaultParameterValueAttribute("")] string Category, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] [DefaultParameterValueAttribute("")] string SubCategory);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RefreshParams();
        
        /// <summary>
        /// Unlike CModulesClass.Execute, this Execute takes Progress by ref and has no Step
        /// argument. The caller's variable may be rewritten when the call returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Execute([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        /// <summary>
        /// Each event's add and remove are supplied by the runtime. The first subscription connects
        /// an event sink to the COM object, and handlers run when the COM object raises the
        /// matching member of __CParamEditorParameters.
        /// </summary>
        public virtual extern event __CParamEditorParameters_AfterSaveAllEventHandler AfterSaveAll;
        public virtual extern event __CParamEditorParameters_AfterParameterLoadEventHandler AfterParameterLoad;
        public virtual extern event __CParamEditorParameters_AfterParameterSaveEventHandler AfterParameterSave;
        public virtual extern event __CParamEditorParameters_SavingParameterEventHandler SavingParameter;
        public virtual extern event __CParamEditorParameters_AfterParameterUpdatedEventHandler AfterParameterUpdated;
        public virtual extern event __CParamEditorParameters_BeforeSaveAllEventHandler BeforeSaveAll;
        public virtual extern event __CParamEditorParameters_BeforeParameterDisplayEventHandler BeforeParameterDisplay;
        public virtual extern event __CParamEditorParameters_RequestCustomEditEventHandler RequestCustomEdit;
        public virtual extern event __CParamEditorParameters_RequestCustomDisplayValueEventHandler RequestCustomDisplayValue;
        /// <summary>
        /// Load and Save of virtual values, like ReadValue and WriteValue below, are raised by the
        /// COM object; what the handlers must supply is set by each delegate's signature.
        /// </summary>
        public virtual extern event __CParamEditorParameters_LoadVirtualParameterValueEventHandler LoadVirtualParameterValue;
        public virtual extern event __CParamEditorParameters_SaveVirtualParameterValueEventHandler SaveVirtualParameterValue;
        public virtual extern event __CParamEditorParameters_RequestValueListEventHandler RequestValueList;
        public virtual extern event __CParamEditorParameters_RequestFileInfoEventHandler RequestFileInfo;
        public virtual extern event __CParamEditorParameters_RequestDefaultValueEventHandler RequestDefaultValue;
        public virtual extern event __CParamEditorParameters_RequestIsDatabaseSettingEventHandler RequestIsDatabaseSetting;
        public virtual extern event __CParamEditorParameters_ReadValueEventHandler ReadValue;
        public virtual extern event __CParamEditorParameters_WriteValueEventHandler WriteValue;
        public virtual extern event __CParamEditorParameters_RequestAvailableDisconnectedEventHandler RequestAvailableDisconnected;
        public virtual extern event __CParamEditorParameters_RequestIconEventHandler RequestIcon;
        public virtual extern event __CParamEditorParameters_BeforeShowParamEditorEventHandler BeforeShowParamEditor;
        public virtual extern event __CParamEditorParameters_BeforeRecalcLayoutEventHandler BeforeRecalcLayout;
        /// <summary>
        /// OnSynchronize has no DispId and is bound by name like Execute. showQuestion is passed
        /// straight through as a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
    }
    
    /// <summary>
    /// Creatable like CModulesClass. It implements _IXMLSerializable, so it pairs XMLSerialize and
    /// XMLDeserialize over MSXML2 DOM elements.
    /// </summary>
    [ComImport()]
    [ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("5A5BD5B1-0D0E-40A7-9834-DC4A5D57B5E8")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CPermissionSerializerClass : _CPermissionSerializer, CPermissionSerializer, LormeVio._IXMLSerializable {
        /// <summary>
        /// Element is passed by ref with In and Out, and an element is also returned. Callers
        /// should use the returned reference, since the COM side may hand back a different node
        /// than the one passed in.
        /// </summary>
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// Deserialization also takes the element by ref, so the caller's variable can be replaced
        /// during the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([In()] [Out()] [MarshalAsAttribute(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
