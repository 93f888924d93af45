#pragma warning disable 1591

namespace DynaGridLib
{
    using System.Runtime.InteropServices;
    using System;
    
    /// <summary>
    /// Carries the same GUID as _CColumnInfo, so it is the same COM interface. Its role is the
    /// CoClass link, which turns new CColumnInfo() into creation of CColumnInfoClass.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(CColumnInfoClass))]
    [System.Runtime.InteropServices.Guid("46BCFE22-F752-4C44-A43B-FD5604E9C830")]
    public interface CColumnInfo : _CColumnInfo
    {
    }
    
    /// <summary>
    /// Dual interface, so members are reachable both through the vtable and by DispId through
    /// IDispatch. ComImport maps vtable slots in declaration order, so moving, inserting or
    /// removing a member shifts every later slot and makes early-bound calls land on the wrong
    /// component method.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("46BCFE22-F752-4C44-A43B-FD5604E9C830")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CColumnInfo
    {
        
        /// <summary>
        /// Returns a column object as a COM interface pointer, which the runtime wraps for managed
        /// use. InternalCall with MethodCodeType.Runtime means the interop stub supplies the body,
        /// so there is no managed code to step into.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        CColumnInfo GetClone();

        /// <summary>
        /// Only a getter is declared, so a column's name cannot be assigned through this interface.
        /// </summary>
        string Name { get; }

        /// <summary>
        /// Links the column to an object from the EvmeVio library, which crosses the boundary as a
        /// COM interface reference.
        /// </summary>
        EvmeVio.IMember Member { get; set; }

        bool Visible { get; set; }

        /// <summary>
        /// A plain 32-bit integer passed as is; any unit or lower bound is set by the component,
        /// not checked here.
        /// </summary>
        int Width { get; set; }

        /// <summary>
        /// One of three independent position numbers on a column, next to SortPosition and
        /// GroupPosition; the collection has one sort method named after each.
        /// </summary>
        int Position { get; set; }

        int SortPosition { get; set; }

        int GroupPosition { get; set; }

        /// <summary>
        /// Takes DynaSortDirectionEnum, where the sign carries the direction: 1 ascending, -1
        /// descending, 0 none.
        /// </summary>
        DynaSortDirectionEnum SortOrder { get; set; }

        /// <summary>
        /// Takes DynaAggregateEnum; the value crosses COM as an integer, so only its number
        /// matters, not its place in the enum declaration.
        /// </summary>
        DynaAggregateEnum AggregateFunction { get; set; }

        bool IsSearchColumn { get; set; }
    }
    
    /// <summary>
    /// Shares its GUID with _CColumnsInfo and adds IEnumerable, so foreach works on it. The CoClass
    /// attribute names global::Tordezo.Stubs.Framework.CColumnsInfoClass, so new CColumnsInfo()
    /// instantiates that class, not the DynaGridLib.CColumnsInfoClass declared below.
    /// </summary>
    [System.Runtime.InteropServices.CoClassAttribute(typeof(global::Tordezo.Stubs.Framework.CColumnsInfoClass))]
    [System.Runtime.InteropServices.Guid("2355C7B6-25D3-41D9-9F4C-33FBA98FDD61")]
    public interface CColumnsInfo : _CColumnsInfo, System.Collections.IEnumerable
    {
    }
    
    /// <summary>
    /// Dual interface for the column collection; as with _CColumnInfo, declaration order fixes the
    /// vtable and DispIds fix late-bound calls. CColumnsInfoClass repeats the same DispIds, so both
    /// routes reach the same component methods.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("2355C7B6-25D3-41D9-9F4C-33FBA98FDD61")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _CColumnsInfo : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Looks up a column by a member full name passed as a BSTR and returns a column interface
        /// pointer. Declared as a get_ method instead of an indexed property, so C# callers invoke
        /// it as a method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027074)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        CColumnInfo get_ItemByName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberFullName);

        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler turns the component's
        /// IEnumVARIANT into a managed IEnumerator, which lets foreach walk the collection. The new
        /// modifier hides IEnumerable.GetEnumerator so this declaration holds the interface's own
        /// slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Item is marshaled in both directions, so after the call the caller's variable holds
        /// whatever column reference the component leaves in it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Add(
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.OutAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                 ref CColumnInfo Item);
        
        /// <summary>
        /// Index travels as a VARIANT (UnmanagedType.Struct on object). The caller picks its type
        /// and the component interprets it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Clear();
        
        /// <summary>
        /// Returns a VARIANT unpacked to object; the signature fixes no type, so callers must test
        /// the runtime type of the result before using it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object Reset([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);
        
        /// <summary>
        /// Returns a bool marshaled as VARIANT_BOOL. The default of true is a C# default value
        /// baked into each call site at compile time, so changing it here affects only callers that
        /// are rebuilt.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool ShowEditor(
                        [System.Runtime.InteropServices.InAttribute()]
                        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                        EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                        bool ShowAggregateFunctionColumn = true);
        
        /// <summary>
        /// LayoutName carries OptionalAttribute and may be left out by callers. AutoShowNewColumns
        /// defaults to true at the call site. Load and Save take the same parameter list, so one
        /// section and layout-name pair can be passed to both.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool Load(
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                  EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.OptionalAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                  string LayoutName, 
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                  bool AutoShowNewColumns = true);
        
        /// <summary>
        /// Uses DispId 1610809354, the same number as _CColumnInfo.GetClone; DispIds only have to
        /// be unique within one interface, so the two do not collide.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool Save(
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                  EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.OptionalAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                  string LayoutName, 
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                  bool AutoShowNewColumns = true);
        
        /// <summary>
        /// Takes a section and returns nothing. ResetClick on __CColumnsInfo is the only event this
        /// collection declares, and handlers attach to it through CColumnsInfoClass.ResetClick.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void RaiseResetClick([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);
        
        /// <summary>
        /// First of three parameterless sort methods, each named after one of the column's
        /// Position, SortPosition and GroupPosition properties. None takes a direction or comparer,
        /// so the ordering rule is the component's.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SortByPosition();

        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SortBySortPosition();

        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SortByGroupPosition();

        /// <summary>
        /// Returns a BSTR built from the section and layout name. CreateFolder has no default
        /// value, so unlike the flags on Load and Save every caller must pass it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string SettingFile(
                           [System.Runtime.InteropServices.InAttribute()]
                           [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                           EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                           [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                           string LayoutName, [System.Runtime.InteropServices.InAttribute()]
                           [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                           bool CreateFolder);
        
        /// <summary>
        /// CheckExisting defaults to true at the call site, so a caller that omits it gets true
        /// compiled into its own code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void AddDefaultMembers(
                               [System.Runtime.InteropServices.InAttribute()]
                               [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                               EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                               [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                               bool CheckExisting = true);
        
        /// <summary>
        /// LayoutWidth is a 32-bit integer passed by value and defaults to 0 when the caller omits
        /// it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void SetDefaultColumnsSize([System.Runtime.InteropServices.InAttribute()] int LayoutWidth = 0);

        /// <summary>
        /// Holds a ColumnsInfoMode value; the enum names only 0, 1 and 2, and an integer outside
        /// those has no named member.
        /// </summary>
        ColumnsInfoMode Mode { get; set; }
    }
    
    /// <summary>
    /// Outgoing event interface of the collection, dispatch-only through InterfaceIsIDispatch. The
    /// component calls a sink through IDispatch::Invoke by DispId, so the DispId must stay fixed
    /// while member order does not matter.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("F184CEBE-7E57-45AF-BD5F-377E3C5A0049")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible)]
    public interface __CColumnsInfo
    {
        
        /// <summary>
        /// PreserveSig keeps the signature as declared, so no HRESULT is turned into an exception
        /// for this sink method. AllowDefaultBehaviour is in/out and marshaled as VARIANT_BOOL, so
        /// the value a handler leaves in it goes back to the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void ResetClick(
                        [System.Runtime.InteropServices.InAttribute()]
                        [System.Runtime.InteropServices.OutAttribute()]
                        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
                        ref bool AllowDefaultBehaviour);
    }
    
    /// <summary>
    /// Handler type for ResetClick; its single ref bool mirrors the sink method, so a handler sees
    /// the flag and may change it. ComVisible(false) keeps the delegate out of COM exposure.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CColumnsInfo_ResetClickEventHandler(
    [System.Runtime.InteropServices.InAttribute()]
    [System.Runtime.InteropServices.OutAttribute()]
    [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VariantBool)]
    ref bool AllowDefaultBehaviour);
    
    /// <summary>
    /// Creatable wrapper for the collection component. ClassInterfaceType.None gives it no class
    /// interface of its own, so members are reached through the interfaces it implements. The
    /// ComSourceInterfaces string is a null-terminated list naming __CColumnsInfo as the event
    /// source.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("DynaGridLib.__CColumnsInfo\0")]
    [System.Runtime.InteropServices.GuidAttribute("9A483DBD-4BD1-4055-82F4-89FF071A1775")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CColumnsInfoClass : _CColumnsInfo, CColumnsInfo, __CColumnsInfo_Event, System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Each extern member below repeats the interface's DispId and marshaling, so a call on the
        /// class reaches the same COM method as a call through _CColumnsInfo.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027074)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern CColumnInfo get_ItemByName([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberFullName);

        /// <summary>
        /// Same DISPID_NEWENUM and custom marshaler as the interface declaration, so foreach on a
        /// class reference also goes through the component's enumerator.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Item is marshaled in and out, as in the interface, so the caller's reference may be
        /// replaced on return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Add(
                 [System.Runtime.InteropServices.InAttribute()]
                 [System.Runtime.InteropServices.OutAttribute()]
                 [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                 ref CColumnInfo Item);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Remove([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Clear();
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Reset([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool ShowEditor(
                        [System.Runtime.InteropServices.InAttribute()]
                        [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                        EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                        bool ShowAggregateFunctionColumn = true);
        
        /// <summary>
        /// AutoShowNewColumns defaults to true at the call site, so the value in the caller's
        /// compiled code wins over any later change here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool Load(
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                  EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.OptionalAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                  string LayoutName, 
                  [System.Runtime.InteropServices.InAttribute()]
                  bool AutoShowNewColumns = true);
        
        /// <summary>
        /// Keeps DispId 1610809354 to match _CColumnsInfo.Save; changing either number alone would
        /// send late-bound calls to a different member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool Save(
                  [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                  EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                  [System.Runtime.InteropServices.OptionalAttribute()]
                  [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                  string LayoutName, 
                  [System.Runtime.InteropServices.InAttribute()]
                  bool AutoShowNewColumns = true);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void RaiseResetClick([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void SortByPosition();

        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void SortBySortPosition();

        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void SortByGroupPosition();

        /// <summary>
        /// Returns the BSTR as a managed string; all three arguments are required in this
        /// declaration as well.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string SettingFile(
                           [System.Runtime.InteropServices.InAttribute()]
                           [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                           EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                           [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
                           string LayoutName, [System.Runtime.InteropServices.InAttribute()]
                           bool CreateFolder);
        
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AddDefaultMembers(
                               [System.Runtime.InteropServices.InAttribute()]
                               [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
                               EvmeVio.ISection Section, [System.Runtime.InteropServices.InAttribute()]
                               bool CheckExisting = true);
        
        /// <summary>
        /// LayoutWidth defaults to 0 when omitted, matching the interface declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void SetDefaultColumnsSize([System.Runtime.InteropServices.InAttribute()] int LayoutWidth = 0);
        /// <summary>
        /// Extern event whose add and remove accessors are supplied by the runtime; handlers
        /// receive AllowDefaultBehaviour by reference, as the delegate declares.
        /// </summary>
        public virtual extern event __CColumnsInfo_ResetClickEventHandler ResetClick;
        /// <summary>
        /// Both accessors are InternalCall externs, so every read or write goes to the component
        /// and no value is kept on the managed side.
        /// </summary>
        public virtual extern ColumnsInfoMode Mode { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }
    
    /// <summary>
    /// Creatable wrapper for one column record; unlike the collection class it names no event
    /// source.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("EC9BA8A1-176B-4F40-9A64-3D5F4FD9FBF5")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class CColumnInfoClass : _CColumnInfo, CColumnInfo
    {
        
        /// <summary>
        /// DispId matches _CColumnInfo.GetClone, so early-bound and late-bound calls reach the same
        /// method.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern CColumnInfo GetClone();
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Every property from here down is an extern pair of InternalCall accessors, so each get
        /// or set is a separate call into the component with no managed caching.
        /// </summary>
        public virtual extern EvmeVio.IMember Member { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool Visible { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern int Width { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern int Position { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern int SortPosition { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern int GroupPosition { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern DynaSortDirectionEnum SortOrder { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern DynaAggregateEnum AggregateFunction { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IsSearchColumn { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }

    /// <summary>
    /// Sort direction values stored in a column's SortOrder. They reach the component as integers,
    /// so renumbering a member changes what the component receives.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("D4B1B64A-C298-4220-A86A-3F79AE1DD023")]
    public enum DynaSortDirectionEnum
    {
        
        dsdeNone = 0,
        
        dsdeAscending = 1,
        
        /// <summary>
        /// The only negative member, so the sign alone separates descending (-1) from ascending
        /// (1).
        /// </summary>
        dsdeDescending = -1,
    }
    
    /// <summary>
    /// Mode values for the collection's Mode property, numbered 0 to 2 without gaps.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("586E6F96-ED1E-4FBD-A7AB-4CEF81DAF4A6")]
    public enum ColumnsInfoMode
    {
        
        cimQuickList = 0,
        
        cimDetails = 1,
        
        cimDashboard = 2,
    }
    
    /// <summary>
    /// Declared out of numeric order: Count is 1, Sum 2, Avg 3, Min 4, Max 5, StdDev 6, ValueCount
    /// 7 and the last member 8. Only the numbers reach the component, so a new member needs an
    /// unused value rather than a place in the list.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ADD5CCF4-9D08-4C3D-95A3-366A5CF64EA2")]
    public enum DynaAggregateEnum
    {
        
        /// <summary>
        /// Zero, so default(DynaAggregateEnum) and a freshly zeroed field both read as daeNone.
        /// </summary>
        daeNone = 0,
        
        daeAvg = 3,
        
        daeCount = 1,
        
        daeMax = 5,
        
        daeMin = 4,
        
        daeStdDev = 6,
        
        daeSum = 2,
        
        daeValueCount = 7,

        /// <summary>
        /// Value 8 follows daeValueCount at 7; it is named with a different prefix from the other
        /// members.
        /// </summary>
        agvFunctionVariance = 8,
    }
}
