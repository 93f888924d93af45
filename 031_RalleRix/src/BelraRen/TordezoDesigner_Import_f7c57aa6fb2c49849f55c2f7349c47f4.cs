/*
 * Declares the COM interop bindings that let managed code create and call native objects of a form
 * designer and report component. These are three creatable classes whose calls the runtime routes
 * to COM, several dual interfaces, and enums shared with the type library. No method here has a
 * managed body. Each extern member with an InternalCall implementation is dispatched through the
 * COM object's vtable, or by its DispId through IDispatch for late-bound callers. The Guid, DispId
 * and MarshalAs attributes must stay in step with the native type library, because a mismatch
 * changes which native member is called or how its arguments are converted.
 */
namespace BelraRen
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Creating an instance with new activates, through COM interop, the native object whose CLSID
    /// is this Guid. ClassInterfaceType.None stops the runtime from generating its own class
    /// interface, so callers reach the object only through _IDragHandler and IDragHandler.
    /// </summary>
    [Guid("34AD2441-98A7-4D97-80C0-CFBF7663338A")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class IDragHandlerClass : _IDragHandler, IDragHandler
    {
        
        /// <summary>
        /// Control is passed by reference in both directions, so the native side can replace the
        /// object that the caller's variable points to.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809347)]
        public virtual extern void AttachControl([In(), Out()] [MarshalAs(UnmanagedType.Interface)] ref BelraRen.CControl Control);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809348)]
        public virtual extern void ReAttach();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809349)]
        public virtual extern void Detach();
        
        /// <summary>
        /// Both flags are plain booleans that are marshalled in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809350)]
        public virtual extern void SelectControl([In()] bool MultiSelection, [In()] bool ActiveControl);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809351)]
        public virtual extern void UnselectControl();
        
        /// <summary>
        /// RaiseControlMoved is a C# optional parameter, so a caller that leaves it out passes
        /// true. Pass false explicitly to call with the flag cleared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809352)]
        public virtual extern void MoveControl([In()] int Left, [In()] int Top, [In()] int Width, [In()] int Height, [In()] bool RaiseControlMoved=true);
        
        /// <summary>
        /// ForceSelection is false when the caller omits it, which is the opposite default to the
        /// flag on MoveControl.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809353)]
        public virtual extern void RaiseSelected([In()] bool ForceSelection=false);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809354)]
        public virtual extern void Refresh();
    }
    
    /// <summary>
    /// Follows the same activation pattern as IDragHandlerClass: the Guid is the CLSID used to
    /// create the native object, and calls go through _IRuntimeCtrlGen or IRuntimeCtrlGen.
    /// </summary>
    [Guid("A8E37DF5-D00A-41BB-8767-08D71B041BF5")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class IRuntimeCtrlGenClass : _IRuntimeCtrlGen, IRuntimeCtrlGen
    {
        
        /// <summary>
        /// Unlike IDragHandlerClass.AttachControl, Control is passed in only, so this call never
        /// replaces the caller's reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809344)]
        public virtual extern void PerformRuntimeGeneration([In()] [MarshalAs(UnmanagedType.Interface)] BelraRen.CControl Control);
    }
    
    /// <summary>
    /// This is the creatable wrapper for the native undo object. Each of its four members carries
    /// its own DispId, which late-bound callers use instead of vtable order.
    /// </summary>
    [Guid("8867B91D-437D-4AA2-AB7A-35F9046D99B3")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class IUndoClass : _IUndo, IUndo
    {
        
        /// <summary>
        /// Redo, Undo and TakeUndoSnapShot each return a boolean computed in native code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809348)]
        public virtual extern bool Redo();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809349)]
        public virtual extern bool Undo();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809350)]
        public virtual extern bool TakeUndoSnapShot();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809351)]
        public virtual extern void Clear();
    }
    
    /// <summary>
    /// FDual exposes the interface both as a vtable and through IDispatch, and FHidden hides it
    /// from type browsers. FNonExtensible means IDispatch callers cannot add members at run time,
    /// and FDispatchable marks it as derived from IDispatch. For a ComImport interface, the
    /// declaration order of members gives their vtable slots, so reordering or inserting members
    /// redirects early-bound calls.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("BC83D1A2-E8D4-4ED1-9454-B69B01AF54EE")]
    [ComImport()]
    public interface _CARControlWrapper
    {
        
        /// <summary>
        /// EventName is converted to a BSTR on the way in, and State is passed as a boolean.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809360)]
        void IEventSource_MuteCustomEvent([In()] [MarshalAs(UnmanagedType.BStr)] string EventName, [In()] bool State);

        
        /// <summary>
        /// Position is a VARIANT passed by reference and marked optional, so a caller can omit it
        /// and the native method may write a value back into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809373)]
        void ZOrder([In()] [Out()] [MarshalAs(UnmanagedType.Struct)] [Optional()] ref object Position);
    }
    
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("D971F919-6C59-4157-8C12-5D850CAD6486")]
    [ComImport()]
    public interface _CActionsManager
    {
        
        /// <summary>
        /// Properties is passed by reference, so after the call the caller's variable may point to
        /// a different properties object. The returned action is marshalled as an interface
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809344)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.IAction CreateAction([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);

        
        /// <summary>
        /// Both arguments are in-out references, so the native side can replace both the action
        /// object and the properties object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809345)]
        bool EditAction([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref RalleRix.IAction Action, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref LormeVio.CProperties Properties);
    }
    
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("778623FF-5817-400C-B171-E9C70BDEB9AF")]
    [ComImport()]
    public interface _CAttributes : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM slot, and TypeLibFunc 64 is the hidden flag.
        /// The custom marshaler wraps the native IEnumVARIANT as a managed IEnumerator, which is
        /// what lets foreach work over this collection through the inherited IEnumerable. The new
        /// modifier hides IEnumerable.GetEnumerator so that this marshalled version is the one that
        /// gets called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(((short)(64)))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, C" +
            "ustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        new System.Collections.IEnumerator GetEnumerator();

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809348)]
        void Add([In()] [MarshalAs(UnmanagedType.Interface)] BelraRen.CAttribute Item);

        
        /// <summary>
        /// Name and Value are marshalled in as BSTRs and ReadOnly as a boolean. The result comes
        /// back as a CAttribute interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809349)]
        [return: MarshalAs(UnmanagedType.Interface)]
        BelraRen.CAttribute CreateAttribute([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [MarshalAs(UnmanagedType.BStr)] string Value, [In()] bool ReadOnly);

        
        /// <summary>
        /// Default is optional and is marshalled as a BSTR, like Name. The string result also comes
        /// back as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809350)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetAttribute([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [Optional()] [MarshalAs(UnmanagedType.BStr)] string Default);

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809351)]
        void SetAttribute([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [MarshalAs(UnmanagedType.BStr)] string Value);

        
        /// <summary>
        /// The type-information object comes from the TLI library and is passed by reference in
        /// both directions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809352)]
        void LoadFromInterface([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref TLI.InterfaceInfo Interface);
    }
    
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("28BAF67A-E81E-4A0F-8F3B-757DD862B4BD")]
    [ComImport()]
    public interface _CConditions : System.Collections.IEnumerable
    {
        
        /// <summary>
        /// Uses the same enumerator marshalling as _CAttributes.GetEnumerator, so foreach over a
        /// _CConditions goes through the native IEnumVARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, C" +
            "ustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        new System.Collections.IEnumerator GetEnumerator();

        
        /// <summary>
        /// Condition is passed by reference, so the native collection can leave a different object
        /// in the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809351)]
        void Add([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref BelraRen.ICondition Condition);

        
        /// <summary>
        /// Index is a VARIANT, so its managed type is not fixed here; the caller may pass any value
        /// that the native collection accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809352)]
        void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);

        
        /// <summary>
        /// DesignerObject is required, while Properties and BusinessObject are optional in-out
        /// arguments. IDispatchConstant means that an omitted argument is sent as a null IDispatch
        /// pointer rather than as an empty VARIANT. Properties travels as an interface pointer and
        /// BusinessObject as an IDispatch pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809353)]
        BelraRen.EvaluationResultEnum Evaluate([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDesignerObject DesignerObject, [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.Interface)] [IDispatchConstant()] ref LormeVio.CProperties Properties, [In()] [Out()] [Optional()] [MarshalAs(UnmanagedType.IDispatch)] [IDispatchConstant()] ref object BusinessObject);
    }
    
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("1E8AE9DF-34E9-4FE4-9899-9AD7A5CCF55F")]
    [ComImport()]
    public interface _CControl
    {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809379)]
        void ReloadControl();
        
        /// <summary>
        /// Value is marshalled as an IDispatch pointer, so any object passed here must be reachable
        /// through IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809380)]
        void AttachControl([In()] [MarshalAs(UnmanagedType.IDispatch)] object Value);

        
        /// <summary>
        /// The get_ and set_ methods marked SpecialName that share a DispId form one COM property.
        /// Keeping their DispIds equal is what makes late-bound reads and writes address the same
        /// property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027092)]
        [return: MarshalAs(UnmanagedType.Interface)]
        BelraRen._IDragHandler get_DragHandler();

        
        /// <summary>
        /// The setter takes its value by reference, which matches a native by-reference property
        /// put.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027092)]
        void set_DragHandler([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref BelraRen._IDragHandler p0);

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027085)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CEvents get_Events();

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027085)]
        void set_Events([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref RalleRix.CEvents p0);

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027083)]
        [return: MarshalAs(UnmanagedType.Interface)]
        BelraRen.CExtendedCtrlProps get_ExtendedProperties();

        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName()]
        [DispId(1745027083)]
        void set_ExtendedProperties([In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref BelraRen.CExtendedCtrlProps p0);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809385)]
        bool SupportsTabStop();
        
        /// <summary>
        /// Returns a Win.RECT structure by value. ToScreen is a boolean chosen by the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809386)]
        Win.RECT GetControlRect([In()] bool ToScreen);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809387)]
        bool MemberExists([In()] [MarshalAs(UnmanagedType.BStr)] string Member);
        
        /// <summary>
        /// CLSID is an olelib.UUID struct passed by reference, so the native side works on the
        /// caller's copy and may write to it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809405)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CLSIDToString([In()] [Out()] ref olelib.UUID CLSID);
        
        /// <summary>
        /// Each of the Get...Interface methods returns one interface pointer whose type comes from
        /// another library.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809413)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VelviDex.IDataBound GetDataBoundInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809414)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VelviDex.ISectionInfo GetSectionInfoInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809415)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.ISecurity GetSecurityInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809416)]
        [return: MarshalAs(UnmanagedType.Interface)]
        EvmeVio.IDataSetEventsListener GetDataSetEventsListenerInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809417)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VelviDex.IValidateData GetValidateInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809418)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VelviDex.IControlEvents GetControlEventsInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809419)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VelviDex.IFadeFX GetFadeFXInterface();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809420)]
        bool HasCustomPropertyPage();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809421)]
        bool HasPropertyPage();
        
        /// <summary>
        /// ParentHandle is declared as a 32-bit int, so any window handle passed here must fit in
        /// 32 bits.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809422)]
        bool ShowPropertyPage([In()] int ParentHandle, [In()] [MarshalAs(UnmanagedType.BStr)] string Caption);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809425)]
        bool CanTanslateProperty([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Only PropertyName and Value are required. When omitted, Index becomes an empty-string
        /// VARIANT, LCID an empty string and PerformTranslation false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809426)]
        void SetPropertyValue([In()] [MarshalAs(UnmanagedType.BStr)] string PropertyName, [In()] [MarshalAs(UnmanagedType.BStr)] string Value, [In()] [Optional()] [DefaultParameterValue("")] [MarshalAs(UnmanagedType.Struct)] object Index, [In()] [MarshalAs(UnmanagedType.BStr)] string LCID="", [In()] bool PerformTranslation=false);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809427)]
        bool IsCaptionTranslated();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809429)]
        void Translate();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809431)]
        bool FindFormAction([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809432)]
        void UpdateFormActionName([In()] [MarshalAs(UnmanagedType.BStr)] string OldName, [In()] [MarshalAs(UnmanagedType.BStr)] string NewName);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809433)]
        void RemoveFormAction([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// The two Diff arguments are integers and the two Factor arguments are doubles. In each
        /// pair the height argument comes before the width, so swapping them resizes along the
        /// wrong axis.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809434)]
        void Resize([In()] int HeightDiff, [In()] int WidthDiff, [In()] double HeightFactor, [In()] double WidthFactor);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1610809435)]
        void Terminate();
    }
    
    /// <summary>
    /// Members start at 1, so a default-initialized value of 0 matches no named member.
    /// </summary>
    [Guid("B4DF292C-26D6-4EA8-B4A8-6A251B0AA84E")]
    public enum MergedTableUpdateMode
    {
        
        mtumNo = 1,
        
        mtumNormal = 2,
        
        mtumAtTheEnd = 3,
    }
    
    /// <summary>
    /// mdUp is 0 and is therefore the value of an uninitialized MoveDirection.
    /// </summary>
    [Guid("BF5E4B9B-F075-4BF8-995A-BB7193B1BEEA")]
    public enum MoveDirection
    {
        
        mdUp = 0,
        
        mdDown = 1,
    }
    
    /// <summary>
    /// Both named values are negative. Any other integer, including the default 0, matches no named
    /// member and is carried as a raw value.
    /// </summary>
    [Guid("A3FBE5AD-BFE5-4E8E-AA28-932CCCDE8009")]
    public enum PaperSizeEnum
    {
        
        psDefault = -1,
        
        psCustom = -2,
    }
    
    /// <summary>
    /// pbmStringParser is 0 and is therefore the default value.
    /// </summary>
    [Guid("1B3822C5-9065-4A37-A44D-0887BCFB131B")]
    public enum ParamBuilderMode
    {
        
        pbmStringParser = 0,
        
        pbmScript = 1,
    }
    
    /// <summary>
    /// Values run from 101 to 107 with no gaps. The default 0 matches no member, so an integer
    /// received from native code should be checked against that range before it is treated as a
    /// known event.
    /// </summary>
    [Guid("9A060A82-BC4C-4999-80CA-0D5F78D5EB87")]
    public enum ReportEvents
    {
        
        rePageStart = 101,
        
        rePageEnd = 102,
        
        reReportStart = 103,
        
        reReportEnd = 104,
        
        reDataInitialize = 105,
        
        reFetchData = 106,
        
        reOnDrillDown = 107,
    }
}
