/*
 * Declares the managed side of a COM boundary: delegate types, four dual interfaces, one IDispatch
 * event interface, two enums and one importable COM class, none of which has a managed body. Each
 * of the 32 methods of __CSectionEvents has a delegate here with the same name and the same
 * parameter list, so a change to either side must be made on both. The interfaces and the class
 * are ComImport declarations whose members are InternalCall stubs, so every call is forwarded by
 * the runtime to a COM object. The marshalling attributes on each parameter decide how values
 * cross: BStr for strings, VARIANT for object, and interface pointers for the I-types. The two
 * enums in RennoVel list parallel activation outcomes under different numbers, so a plain cast
 * between them does not carry meaning across.
 */
namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Hidden from COM so that only managed code binds to it; it has the shape of AfterAdd (DispId
    /// 2), which carries no arguments, so a handler learns only that the event fired.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterAddEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterCancel (DispId 13); it follows BeforeCancel, whose Cancel flag is the
    /// only point at which a handler can take part in that step.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterCancelEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterDelete (DispId 5); unlike BeforeDelete and BeginDelete it carries no
    /// Cancel or error argument, so nothing a handler does here is passed back through the
    /// parameters.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterDeleteEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterOpenDataSet (DispId 16), the partner of BeforeOpenDataSet.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterOpenDataSetEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterResyncOnConflict (DispId 20); it takes no arguments, so the handler has
    /// to read any state it needs from the source object itself.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterResyncOnConflictEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterRollback (DispId 21).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterRollbackEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// IsNewRecord is in-only, so a handler can read it but cannot change it; this matches
    /// AfterSave (DispId 11).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterSaveEventHandler([System.Runtime.InteropServices.In()] bool IsNewRecord);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as AfterSaveNew (DispId 10), which takes no IsNewRecord flag, unlike AfterSave.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterSaveNewEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// The IMember argument is an interface pointer owned by the COM side; this matches
    /// AfterValueChanged (DispId 25).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_AfterValueChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Cancel is marshalled both in and out, so a value the handler assigns is copied back to the
    /// raiser; what the raiser does with true is decided by the COM object.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeAddEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same in/out Cancel pattern as BeforeAdd, matching BeforeCancel (DispId 12).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeCancelEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Besides Cancel, the handler may replace DataValidationError with its own
    /// IDataValidationError, and the new reference goes back to the caller because the parameter is
    /// in/out.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeDeleteEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches BeforeOpenDataSet (DispId 15); Cancel is in/out, as in the other Before events.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeOpenDataSetEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// The two flags have different roles: IsNewRecord is input only, while Cancel is read and
    /// written back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeSaveEventHandler([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches BeforeSaveNew (DispId 7); unlike BeforeSave it has no IsNewRecord argument.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeSaveNewEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Takes only the member, with no Cancel flag, so this event can't veto the change through its
    /// parameters.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeforeValueChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same parameter list as BeforeDelete; the two differ only by name and DispId (4 against 3).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeginDeleteEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same parameter list as BeforeSave and EndSave, so one handler method can be bound to all
    /// three delegate types.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_BeginSaveEventHandler([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as DataSourceChanged (DispId 27): a single in-only IMember argument.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_DataSourceChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as DefaultValueChanged (DispId 28).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_DefaultValueChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same shape as EndSave (DispId 9); Cancel is still in/out even at the end step.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_EndSaveEventHandler([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches FetchComplete (DispId 19); it takes no arguments, unlike FetchProgress.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_FetchCompleteEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Both ints are in-only; as an example, a handler getting Progress 25 with MaxProgress 100 can
    /// show 25 percent, but it must guard MaxProgress against zero before dividing.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_FetchProgressEventHandler([System.Runtime.InteropServices.In()] int Progress, [System.Runtime.InteropServices.In()] int MaxProgress);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// The handler reports through two in/out slots: Handled, and FormattedValue marshalled as a
    /// BSTR, so a string it assigns is converted back to a BSTR for the caller.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_FormatValueEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Handled, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FormattedValue);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches InitialFetchComplete (DispId 17), which is declared before FetchProgress and
    /// FetchComplete.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_InitialFetchCompleteEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same single-member shape as VisibilityChanged and DataSourceChanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_ReadOnlyChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches RecordLoaded (DispId 22).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_RecordLoadedEventHandler();
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// CurrentRecordOnly is in-only; this has the same parameter list as ValueChanged.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_RefreshValueEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] bool CurrentRecordOnly);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Value is an in/out VARIANT, so the handler supplies the member's value by assigning any
    /// object the VARIANT marshaller can convert.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_RequestVirtualValueEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Final is in-only; Cancel and DataValidationError both return to the caller, so one handler
    /// can refuse and attach an error object in the same call.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_ValidateEventHandler([System.Runtime.InteropServices.In()] bool Final, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Same parameter list as RefreshValue, DispId 24 against 26.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_ValueChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] bool CurrentRecordOnly);
}

namespace EvmeVio {
    using System;
    
    
    /// <summary>
    /// Matches VisibilityChanged (DispId 29).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void __CSectionEvents_VisibilityChangedEventHandler([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
}

namespace EvmeVio {
    
    
    /// <summary>
    /// Dual COM collection of ISection items; callers can bind through the vtable or through
    /// IDispatch using the DispIds below.
    /// </summary>
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("DEE4EF70-2D64-4DF3-B5CF-62D1C29ABCB5")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _ISections : System.Collections.IEnumerable {
        /// <summary>
        /// Has no DispId attribute, so its dispatch id comes from the interface's declaration order
        /// rather than from this file.
        /// </summary>
        int Count { get; }
        
        /// <summary>
        /// Add, Clear and Remove carry consecutive DispIds (…48, …49, …50); under IDispatch they
        /// are resolved by these numbers, so they must stay as declared.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ISection Section);

        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clear();

        /// <summary>
        /// Index is marshalled as a VARIANT, so the caller may pass any boxed value; which kinds of
        /// key are accepted, and what an unknown key does, is decided by the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DispId -4 is the dispatch id COM automation reserves for a collection's enumerator, and
        /// it is kept hidden from type-library browsers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d" +
            "50a3a")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Returns a single ISection, in contrast to Details, which returns a further collection.
        /// </summary>
        ISection Header { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Returns ISections, which is the public face of this type, so a section collection can
        /// contain more collections of the same kind.
        /// </summary>
        ISections Details { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        /// <summary>
        /// Read-only indexer that takes its key as a VARIANT, like Remove; there is no setter, so
        /// items are only added through Add.
        /// </summary>
        ISection this[[System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index] { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
    }
}

namespace EvmeVio {
    
    
    /// <summary>
    /// Dual interface with a single method; the call goes to the COM object.
    /// </summary>
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("4CDA8FB1-1508-44EA-B594-6A18DFA26089")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _ISecurity {
        
        /// <summary>
        /// PermissionGUID crosses as a BSTR and Value as a bool; what the COM side does with a
        /// string that is not a valid GUID isn't visible here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSecurity([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PermissionGUID, [System.Runtime.InteropServices.In()] bool Value);
    }
}

namespace EvmeVio {
    
    
    /// <summary>
    /// Dual interface over a single value held by the COM object, read as a VARIANT through
    /// CurrentValue and FormattedValue.
    /// </summary>
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("09BA072C-E87D-4DD8-9BAF-69D34B6ADD11")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IValue {
        
        /// <summary>
        /// Takes another IValue as the source and returns a bool; when the result is true or false
        /// depends on the COM implementation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CopyValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IValue Source);

        /// <summary>
        /// Both get and set use VARIANT marshalling, so a managed caller reads and writes boxed
        /// values, and a null reference crosses as an empty VARIANT.
        /// </summary>
        object CurrentValue { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] set; }

        /// <summary>
        /// Read-only; it lets a caller check for a null value without inspecting CurrentValue.
        /// </summary>
        bool IsNull { get; }

        /// <summary>
        /// Typed as object rather than string, so a caller must not assume the returned VARIANT
        /// holds text.
        /// </summary>
        object FormattedValue { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] get; }
    }
}

namespace EvmeVio {
    
    
    /// <summary>
    /// Dual interface with one operation over an MSXML DOM document.
    /// </summary>
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.GuidAttribute("D7F88DF4-7ABB-42DA-9242-4A6808EF3A7D")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _IXMLDocumentUpdater {
        
        /// <summary>
        /// The document goes in as an MSXML2.IXMLDOMDocument2 interface pointer, together with two
        /// ints passed by value; the bool result is the COM object's own report.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Execute([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 Document, [System.Runtime.InteropServices.In()] int XMLDocumentVersionInfo, [System.Runtime.InteropServices.In()] int CurrentSystemVersionInfo);
    }
}

namespace EvmeVio {
    
    
    /// <summary>
    /// Events are raised through IDispatch::Invoke, so the COM source calls each handler by DispId
    /// 1 to 32; renumbering a method here would route events to the wrong handler.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("C3C60372-64F3-4C87-A6A6-978ADB88DC68")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface __CSectionEvents {
        
        /// <summary>
        /// PreserveSig on these void methods means the runtime does not turn the call's HRESULT
        /// into an exception, so a failing status isn't seen by managed code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeAdd([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Follows BeforeAdd; with no arguments it has nothing to report back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterAdd();
        
        /// <summary>
        /// Both arguments are by-ref in/out, so a sink may set Cancel and also swap in its own
        /// IDataValidationError.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeDelete([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        /// <summary>
        /// Identical signature to BeforeDelete with the next DispId; the two stay separate entries
        /// so a sink can tell them apart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeginDelete([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        /// <summary>
        /// Ends the delete group begun at DispId 3.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterDelete();
        
        /// <summary>
        /// DispIds 6 to 11 form the save group; only Cancel is written back, while IsNewRecord is
        /// passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeSave([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Unlike BeforeSave, this takes no IsNewRecord flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeSaveNew([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Same arguments as BeforeSave, one DispId later.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeginSave([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Cancel is still in/out at the end of the save group.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndSave([System.Runtime.InteropServices.In()] bool IsNewRecord, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// DispId 10 comes before AfterSave at 11 in the dispatch table.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterSaveNew();
        
        /// <summary>
        /// The only After event that carries an argument, the IsNewRecord flag, passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterSave([System.Runtime.InteropServices.In()] bool IsNewRecord);
        
        /// <summary>
        /// The Cancel flag is how a sink answers this event.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeCancel([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Ends the cancel pair begun at DispId 12.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterCancel();
        
        /// <summary>
        /// Final is passed by value; Cancel and DataValidationError are by-ref, so one handler call
        /// can both refuse and describe the error.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Validate([System.Runtime.InteropServices.In()] bool Final, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref IDataValidationError DataValidationError);
        
        /// <summary>
        /// DispIds 15 to 19 cover opening and fetching; only this one can answer through a Cancel
        /// flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeOpenDataSet([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Cancel);
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterOpenDataSet();
        
        /// <summary>
        /// Declared before the progress and completion events in the dispatch numbering.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InitialFetchComplete();
        
        /// <summary>
        /// Two ints by value; nothing the sink does is sent back through them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FetchProgress([System.Runtime.InteropServices.In()] int Progress, [System.Runtime.InteropServices.In()] int MaxProgress);
        
        /// <summary>
        /// Takes no arguments, like InitialFetchComplete.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FetchComplete();
        
        /// <summary>
        /// Takes no arguments; any conflict details have to be read from the source.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterResyncOnConflict();
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterRollback();
        
        /// <summary>
        /// Takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RecordLoaded();
        
        /// <summary>
        /// DispIds 23 to 32 all receive the affected IMember as an interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeValueChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// CurrentRecordOnly is passed by value alongside the member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ValueChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] bool CurrentRecordOnly);
        
        /// <summary>
        /// Only the member is passed; there is no CurrentRecordOnly flag, unlike ValueChanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterValueChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// Same argument list as ValueChanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RefreshValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In()] bool CurrentRecordOnly);
        
        /// <summary>
        /// Takes only the member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DataSourceChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// Takes only the member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(28)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DefaultValueChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// Takes only the member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(29)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void VisibilityChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// Takes only the member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ReadOnlyChanged([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member);
        
        /// <summary>
        /// Value is a by-ref VARIANT, so the sink fills it in and the filled value returns to the
        /// COM source.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RequestVirtualValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);
        
        /// <summary>
        /// Handled and FormattedValue are both by-ref, the string as a BSTR, so the sink's answer
        /// is returned through them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FormatValue([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IMember Member, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool Handled, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FormattedValue);
    }
}

namespace RennoVel {
    
    
    /// <summary>
    /// Activation outcomes numbered from zero; the GUID identifies the enum if it is exported to a
    /// type library.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("39590B88-B200-4C91-A57E-99CB707EDF3D")]
    public enum ActivationState {
        
        /// <summary>
        /// Zero, which is also the default value of an uninitialised ActivationState field.
        /// </summary>
        asSuccess = 0,
        
        /// <summary>
        /// Values 1 to 8 run in the same order as the matching ActivationErrorCode members from
        /// aecInvalidProductKey to aecConfirmationMismatch.
        /// </summary>
        asInvalidProductKey = 1,
        
        asInvalidMachineID = 2,
        
        asCustomerNotFound = 3,
        
        asProductNotFound = 4,
        
        /// <summary>
        /// Both enums have a MachineIDMismatch entry, at 5 here and -2147221299 in
        /// ActivationErrorCode.
        /// </summary>
        asMachineIDMismatch = 5,
        
        asProductNotActivated = 6,
        
        asInvalidInstallationID = 7,
        
        asConfirmationMismatch = 8,
        
        /// <summary>
        /// Set apart from the run 0 to 8; its counterpart aecZap is the first code in
        /// ActivationErrorCode, not the last, so a mapping by position between the enums goes wrong
        /// here.
        /// </summary>
        asZap = 666,
    }
}

namespace RennoVel {
    
    
    /// <summary>
    /// Negative codes for the activation outcomes, except success at zero; a cast from
    /// ActivationState gives a value outside this range, so conversion has to go member by member.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("61A16DD7-7562-46CD-9DBE-1F46B837A5A4")]
    public enum ActivationErrorCode {
        
        /// <summary>
        /// Shares only zero with ActivationState.
        /// </summary>
        aecSuccess = 0,
        
        /// <summary>
        /// The lowest code; every following member is exactly one higher, up to aecSOAPError at
        /// -2147221295.
        /// </summary>
        aecZap = -2147221304,
        
        /// <summary>
        /// As an example, asInvalidProductKey (1) and this member (-2147221303) describe the same
        /// outcome, but an int cast of 1 to ActivationErrorCode gives no named member.
        /// </summary>
        aecInvalidProductKey = -2147221303,
        
        aecInvalidMachineID = -2147221302,
        
        aecCustomerNotFound = -2147221301,
        
        aecProductNotFound = -2147221300,
        
        /// <summary>
        /// Each code from here on keeps the +1 step, so inserting a member in the middle would
        /// shift no existing value only if it is added with an explicit number.
        /// </summary>
        aecMachineIDMismatch = -2147221299,
        
        aecProductNotActivated = -2147221298,
        
        aecInvalidInstallationID = -2147221297,
        
        aecConfirmationMismatch = -2147221296,
        
        /// <summary>
        /// Has no counterpart in ActivationState, so this outcome can't be expressed through that
        /// enum.
        /// </summary>
        aecSOAPError = -2147221295,
    }
}

namespace RennoVel {
    
    
    /// <summary>
    /// ComImport class: new CFeatureClass() activates the COM class registered under this GUID, and
    /// with ClassInterfaceType.None the runtime generates no class interface of its own, so callers
    /// reach it through the listed interfaces.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.GuidAttribute("C7EA449B-017E-4685-BCBD-56E0A3898D10")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class CFeatureClass : _CFeature, CFeature, LormeVio._IXMLSerializable {
        
        // Methodi
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        
        /// <summary>
        /// Element is in/out, so the callee may replace the reference the caller passed; callers
        /// should read back the variable after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
