/*
 * Declares managed wrappers for three COM classes: a report component and two small script-side
 * helpers. Every member is extern with InternalCall, so none has a managed body, and the runtime
 * routes each call to the underlying COM object through the interfaces the class lists.
 * Constructing one of these classes makes the runtime create the COM object named by the class
 * Guid. Arguments are converted to COM types on the way in and, for ref parameters, on the way
 * back out, so the marshaling attributes on each parameter fix the wire format.
 */
namespace BelraRen
{
    /// <summary>
    /// FCanCreate together with ComImport lets managed code instantiate this class with new.
    /// ClassInterfaceType.None means the runtime generates no class interface, so callers reach
    /// members only through the interfaces in the base list.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.Guid("0B037995-0F44-4BBE-B79F-D785D9CA09A4")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImport()]
    public class CReportClass : BelraRen._CReport, BelraRen.CReport, PelbeVan._ISubclass, RalleRix._IForm, LormeVio._IXMLSerializable, BelraRen._IDesignerObject
    {
        /// <summary>
        /// Each getter is a call across into the COM object rather than a stored field, so every
        /// read repeats the call and may return a different value.
        /// </summary>
        public virtual extern string ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataObjectID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern RalleRix.CMenuLocations MenuLocations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.DynaObjectType ObjectType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// ObjectType and Section come back as types from EvmeVio, so callers need that interop
        /// assembly loaded as well as this one.
        /// </summary>
        public virtual extern EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        
        /// <summary>
        /// This accessor and set_Report share dispatch id 1745027077, and SpecialName marks both as
        /// accessors. Late-bound callers therefore see them as the get and put halves of one Report
        /// property, not as two separate methods.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialName()]
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern arpro2.ActiveReport get_Report();

        /// <summary>
        /// The value is passed by reference as an interface pointer, and In plus Out marshals it in
        /// both directions. After the call, the caller's variable holds whatever reference the COM
        /// side left there, which need not be the object passed in.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialName()]
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        public virtual extern void set_Report([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref arpro2.ActiveReport value);

        /// <summary>
        /// Takes no arguments and returns nothing, so any outcome can only be seen through later
        /// reads of the object's state.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809403)]
        public virtual extern void AttachControls();

        /// <summary>
        /// Criterias is optional with no stated default, so a C# caller that omits it passes null,
        /// which goes across as a null BSTR rather than an empty string.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809409)]
        public virtual extern void RunReport([global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] System.String Criterias);

        /// <summary>
        /// ShowPrintDialog defaults to true through DefaultParameterValue. A call such as
        /// PrintReport("x") therefore sends ShowPrintDialog as true, and a caller must pass false
        /// explicitly to get the other case.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809410)]
        public virtual extern void PrintReport([global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] System.String Criterias, [global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.DefaultParameterValueAttribute(true), global::System.Runtime.InteropServices.InAttribute()] System.Boolean ShowPrintDialog);

        /// <summary>
        /// Uses the same optional BStr Criterias convention as RunReport and PrintReport, under its
        /// own dispatch id 1610809411.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809411)]
        public virtual extern void PreviewReport([global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] System.String Criterias);

        /// <summary>
        /// All four arguments and the return value are 32-bit integers, so the handle and message
        /// values are passed as Int32 exactly as given, with no pointer-sized conversion.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int WindowProc([global::System.Runtime.InteropServices.InAttribute()] System.Int32 hWnd, [global::System.Runtime.InteropServices.InAttribute()] System.Int32 uMsg, [global::System.Runtime.InteropServices.InAttribute()] System.Int32 wParam, [global::System.Runtime.InteropServices.InAttribute()] System.Int32 lParam);

        /// <summary>
        /// Cancel is a 16-bit integer passed by reference in both directions. The caller reads the
        /// value the COM side leaves in it after the call returns.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void QueryUnload([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute()] ref System.Int16 Cancel);

        /// <summary>
        /// The element goes in by reference as an MSXML DOM interface, and a separate element is
        /// returned. Callers should read both, since the COM side can replace the ref argument as
        /// well as return a value.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        /// <summary>
        /// Takes the element by reference in both directions, in the same way as XMLSerialize, so
        /// the caller's variable may hold a different element afterwards.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Boolean IsCustomized();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void UpdateXMLContents();

        /// <summary>
        /// Both parameters are optional ref interface pointers. C# callers may omit them, in which
        /// case null references are marshaled across.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReadAttributes([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 Document);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteAttributes();

        /// <summary>
        /// Load and Save each report their outcome only through the returned Boolean. A false
        /// result raises no managed exception here, so callers must check it.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Boolean Load();

        /// <summary>
        /// CheckCatalogHash defaults to false, and HashCheckSuccess is an out-direction ref whose
        /// declared default is true. A caller must pass a variable to receive the hash check
        /// result, and it is meaningful mainly when CheckCatalogHash is true.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Boolean LoadFromFile([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] System.String ObjectID, [global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.DefaultParameterValueAttribute(false), global::System.Runtime.InteropServices.InAttribute()] System.Boolean CheckCatalogHash, [global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.Optional(), global::System.Runtime.InteropServices.DefaultParameterValueAttribute(true), global::System.Runtime.InteropServices.InAttribute()] ref System.Boolean HashCheckSuccess);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.Boolean Save();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetDefaultProperties();

        /// <summary>
        /// The outcome comes back through the two ref Booleans, AllowBeep and Result, not through a
        /// return value. The caller must initialise both before the call and read them afterwards.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void CanExecuteAction([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] RalleRix.IAction Action, [global::System.Runtime.InteropServices.InAttribute()] System.Boolean ForceExecutionOnNoRecord, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute()] ref System.Boolean AllowBeep, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute()] ref System.Boolean Result);

        /// <summary>
        /// The collection is passed by value as an interface pointer. The COM side works on the
        /// same object the caller holds, and the caller's reference itself is not replaced.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AddScriptObjects([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] BelraRen.CScriptObjects ScriptObjects);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Translate();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Terminate();
    }

    /// <summary>
    /// Created and bound the same way as CReportClass, through its own Guid, but it exposes just
    /// one member through its interfaces.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.Guid("DC0A9CE0-7AEF-4436-A473-5854831C0495")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImport()]
    public class CScriptAppClass : BelraRen._CScriptApp, BelraRen.CScriptApp
    {
        /// <summary>
        /// ID goes in as a 32-bit integer and ProjectName as a BSTR. The result comes back as a
        /// BSTR converted to a managed string, which can be null if the COM side returns a null
        /// BSTR.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetText([global::System.Runtime.InteropServices.InAttribute()] System.Int32 ID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] System.String ProjectName);
    }

    /// <summary>
    /// Created through its own Guid and exposes three parameterless methods with consecutive
    /// dispatch ids, 1610809351 to 1610809353.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.Guid("602C6B76-4EBE-4C5D-9D88-1FACDE1A7610")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComImport()]
    public class CScriptFormWrapperClass : BelraRen._CScriptFormWrapper, BelraRen.CScriptFormWrapper
    {
        /// <summary>
        /// Like SetFocus and ZOrder, this method takes no arguments and returns nothing, so its
        /// only visible effect is whatever state the COM object changes.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        public virtual extern void Refresh();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        public virtual extern void SetFocus();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        public virtual extern void ZOrder();
    }
}
