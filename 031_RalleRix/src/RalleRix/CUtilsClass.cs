/*
 * Declares a managed proxy for a COM coclass. Creating an instance makes the runtime activate the
 * COM object registered under the class GUID, and every method here is an extern call with no
 * managed body that the runtime forwards to that object through the implemented interfaces.
 * Nothing is stored on the managed side: any state lives in the COM object, and results come back
 * only through return values and through ref parameters marked In and Out, which are copied to the
 * callee and written back after it returns. Data crosses as BSTR strings, VARIANT_BOOL flags,
 * VARIANTs, IDispatch objects, SAFEARRAYs, VBA collections and MSXML2 DOM nodes. A failing HRESULT
 * from any of these calls surfaces in C# as a COMException, not as a false result.
 */
namespace RalleRix {
    
    
    /// <summary>
    /// ComImport makes new CUtilsClass() activate the COM class identified by the GuidAttribute
    /// instead of building a managed object. ClassInterfaceType.None means no class interface is
    /// generated, so every member is reached through _CUtils and CUtils. The declarations, dispatch
    /// IDs and marshaling attributes below must stay in step with the registered type library,
    /// because the runtime relies on them to shape each call.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("7F819360-0FE3-4E85-9AAD-E81A8B376053")]
    public class CUtilsClass : _CUtils, CUtils {
        /// <summary>
        /// Actions crosses as an interface pointer to a VBA collection and Caption as a BSTR. Both
        /// are In only, so the callee cannot replace the caller's collection reference, though it
        /// can still act on the collection through that pointer. The VARIANT_BOOL result is
        /// converted to a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        public virtual extern bool DisplayExtendedProgress([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection Actions, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption);
        
        /// <summary>
        /// Takes the same Actions collection type as DisplayExtendedProgress, plus a
        /// LormeVio.IProgress interface pointer that the callee receives. Passing null sends a null
        /// interface pointer; what happens then is decided on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        public virtual extern bool ExecuteActions([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection Actions, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
        
        /// <summary>
        /// ErrorOccured is passed by reference In and Out, so the caller's variable is sent in and
        /// may be overwritten before the call returns. One call yields two results, the int count
        /// and the bool flag, so read the flag after the call rather than relying on its value
        /// beforehand.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        public virtual extern int GetStepsCount([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection Actions, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref bool ErrorOccured);
        
        /// <summary>
        /// StepsCount, CurrentStep, SubStepsCount, ZeroCrossCount and NewValue are In and Out by
        /// reference, while InputValue, OriginalProgressUIValue and s are In only. Because of this
        /// the five ref ints can carry values from one call to the next, but only if the caller
        /// reuses the same variables. If CurrentStep comes back as 2 and the caller passes a fresh
        /// local holding 0 on the next call, the callee sees 0, not 2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        public virtual extern bool ComputeProgressValueEx([System.Runtime.InteropServices.In()] int InputValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref int StepsCount, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref int CurrentStep, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref int SubStepsCount, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref int ZeroCrossCount, [System.Runtime.InteropServices.In()] int OriginalProgressUIValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()] ref int NewValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string s);
        
        /// <summary>
        /// Both flags have C# defaults, so CreateXMLDocument() sends UseNewParser true and
        /// SetXPathSelectionLanguage false. The MSXML2 document returns as an interface pointer
        /// wrapped in a runtime callable wrapper, which holds a COM reference until it is released
        /// or collected.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMDocument2 CreateXMLDocument([System.Runtime.InteropServices.In()] bool UseNewParser=true, [System.Runtime.InteropServices.In()] bool SetXPathSelectionLanguage=false);
        
        /// <summary>
        /// Receives an MSXML2 attribute map by interface pointer and returns nothing. Any change is
        /// therefore visible only through that same map object, and no result tells the caller how
        /// many attributes, if any, were affected.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        public virtual extern void ClearXMLAttributes([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMNamedNodeMap Attributes);
        
        /// <summary>
        /// Element is an In interface pointer and Name a BSTR. With no return value, the caller
        /// learns the outcome only by inspecting Element afterwards or from a COMException on
        /// failure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        public virtual extern void RemoveXMLElement([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMElement Element, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// The XML text travels as a BSTR and the result as an MSXML2 element interface pointer. A
        /// null pointer from the callee arrives as null in C#, so check the result before using it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement GetXMLElementFromXMLString([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string XML);
        
        /// <summary>
        /// The bool is sent as a VARIANT_BOOL. The returned BSTR is copied into a managed string by
        /// the marshaler, which then frees the native copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string Boolean2Textual([System.Runtime.InteropServices.In()] bool Value);
        
        /// <summary>
        /// Filename is In and Out, so the caller's string is both the starting value and the place
        /// where the callee writes its result. OwnerhWnd is a 32-bit int. When omitted, SaveDialog
        /// is sent as false and InitDir as an empty string, so ShowOpen(h, ref f, t) runs with
        /// those two values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        public virtual extern bool ShowOpen([System.Runtime.InteropServices.In()] int OwnerhWnd, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Filename, [System.Runtime.InteropServices.In()] EvmeVio.FileType FileType, [System.Runtime.InteropServices.In()] bool SaveDialog=false, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string InitDir="");
        
        /// <summary>
        /// Form is an IDispatch passed by reference In and Out, so the callee may replace the
        /// caller's object reference as well as act on the object. RegKey is a plain BSTR key.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        public virtual extern void SaveWindowSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object Form, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RegKey);
        
        /// <summary>
        /// Takes only the RegKey string and answers with a VARIANT_BOOL. The key has the same type
        /// as the RegKey taken by SaveWindowSettings and RestoreWindowSettings.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        public virtual extern bool HasSavedWindowSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RegKey);
        
        /// <summary>
        /// Form is In and Out by reference, as in SaveWindowSettings. InitialHeight and
        /// InitialWidth carry OptionalAttribute without a default value, so a C# caller that omits
        /// them sends 0 for each. The callee cannot tell an omitted size from an explicit 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        public virtual extern void RestoreWindowSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object Form, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RegKey, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] int InitialHeight, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] int InitialWidth);
        
        /// <summary>
        /// Form goes in as an IDispatch by value. Unlike SaveWindowSettings and
        /// RestoreWindowSettings, the callee cannot swap the caller's reference.
        /// ReferenceFormSection is a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        public virtual extern void CenterSplashScreen([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Form, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ReferenceFormSection);
        
        /// <summary>
        /// Grid is typed only as an IDispatch object, so the compiler accepts any object. A
        /// mismatch shows up only at run time, as a COMException if the callee reports a failure.
        /// RegKey is a BSTR and the result a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        public virtual extern bool SaveGridSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Grid, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RegKey);
        
        /// <summary>
        /// Uses the same Grid and RegKey shape as SaveGridSettings. TranslateGrid defaults to true,
        /// so RestoreGridSettings(g, k) sends true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        public virtual extern bool RestoreGridSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Grid, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RegKey, [System.Runtime.InteropServices.In()] bool TranslateGrid=true);
        
        /// <summary>
        /// X and Y are 4-byte floats passed by value alongside an IDispatch Grid. The call returns
        /// nothing, so it gives the caller no sign of its outcome.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        public virtual extern void ShowGridPopupMenu([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Grid, [System.Runtime.InteropServices.In()] float X, [System.Runtime.InteropServices.In()] float Y);
        
        /// <summary>
        /// Only Value is required. StringFormat defaults to StringFormatEnum.sfDefault; an omitted
        /// Section is sent as null; Properties defaults to a null IDispatch through
        /// IDispatchConstantAttribute; Silent defaults to false. InvalidParse is an optional In and
        /// Out flag. When it is omitted, the compiler passes a temporary, so whatever the callee
        /// writes there never reaches the caller. A caller that needs that flag must pass its own
        /// variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ParseDynamicString([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(StringFormatEnum.sfDefault)] StringFormatEnum StringFormat, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] EvmeVio.ISection Section, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.Out()] ref bool InvalidParse, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] LormeVio.CProperties Properties, [System.Runtime.InteropServices.In()] bool Silent=false);
        
        /// <summary>
        /// Element and Properties are both In and Out by reference, so the callee may replace
        /// either caller reference as well as return an element. Compare the returned element with
        /// Element after the call rather than assuming they are the same object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement SerializeProperties([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref LormeVio.CProperties Properties);
        
        /// <summary>
        /// Has the same by-reference Element and Properties shape as SerializeProperties but
        /// returns a VARIANT_BOOL instead of an element. Because Properties is by reference, the
        /// caller may receive a different CProperties object than the one it supplied.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        public virtual extern bool DeserializeProperties([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref LormeVio.CProperties Properties);
        
        /// <summary>
        /// Takes no input and returns a BSTR converted to a managed string. The value has the same
        /// string type as SendEmail's MailFrom parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetDefaultEmailFrom();
        
        /// <summary>
        /// MailFrom, MailTo, Subject and Message are required BSTRs. MailCC and MailBCC default to
        /// empty strings, IgnoreErrors to false and Attachments to an empty string. HTMLMessage is
        /// an optional In and Out flag defaulting to false, so the callee may change the caller's
        /// flag. A caller that omits HTMLMessage sends false and never sees a written-back value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        public virtual extern bool SendEmail([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MailFrom, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MailTo, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Subject, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Message, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute("")][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MailCC, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute("")][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string MailBCC, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] [System.Runtime.InteropServices.Out()] ref bool HTMLMessage, [System.Runtime.InteropServices.In()] bool IgnoreErrors=false, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Attachments="");
        
        /// <summary>
        /// KeyCode and Shift are 16-bit shorts passed by value, and the result is a BSTR. Passing
        /// ints needs an explicit narrowing cast in C#.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetABShortcut([System.Runtime.InteropServices.In()] short KeyCode, [System.Runtime.InteropServices.In()] short Shift);
        
        /// <summary>
        /// Maps one BSTR to another. There are no out parameters, so the whole result is the
        /// returned string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetABShortcutValue([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Action defaults to AutoStartActionEnum.asaNone, CommunicationDocument to null, and
        /// ForceNewProcess and Wait to false, so LaunchSystemManager() sends all four defaults.
        /// CommunicationDocument has the same MSXML2.IXMLDOMDocument2 type that
        /// CreateCommunicationDocument returns, so that document can be passed straight in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809372)]
        public virtual extern void LaunchSystemManager([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(AutoStartActionEnum.asaNone)] AutoStartActionEnum Action, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 CommunicationDocument, [System.Runtime.InteropServices.In()] bool ForceNewProcess=false, [System.Runtime.InteropServices.In()] bool Wait=false);
        
        /// <summary>
        /// ObjectID is required. OpenMode defaults to EvmeVio.FormOpenModeEnum.fomDefault and Wait
        /// to false. Criteria and Properties have OptionalAttribute without a default value, so
        /// omitting them sends null: for Criteria that is a null string, not an empty one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809373)]
        public virtual extern bool ShowObjectInSystemManager([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ObjectID, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(EvmeVio.FormOpenModeEnum.fomDefault)] EvmeVio.FormOpenModeEnum OpenMode, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Criteria, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.CProperties Properties, [System.Runtime.InteropServices.In()] bool Wait=false);
        
        /// <summary>
        /// Only Form must be supplied. ResourceName defaults to an empty string, DataLocation to
        /// DataLocationEnum.dlFramework, and Culture to a null IDispatch through
        /// IDispatchConstantAttribute. InitForm(f) therefore sends all three defaults.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        public virtual extern bool InitForm([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Form, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute("")][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ResourceName, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(DataLocationEnum.dlFramework)] DataLocationEnum DataLocation, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] LormeVio.ICulture Culture);
        
        /// <summary>
        /// Has the same ResourceName and DataLocation defaults as InitForm, written as C# default
        /// values. It takes a Controls object instead of a form and has no Culture parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        public virtual extern bool InitUserControl([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Controls, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ResourceName="", [System.Runtime.InteropServices.In()] DataLocationEnum DataLocation=DataLocationEnum.dlFramework);
        
        /// <summary>
        /// Takes the same IDispatch Controls shape as InitUserControl and reports back only a
        /// VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        public virtual extern bool FixControls([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Controls);
        
        /// <summary>
        /// Values goes in as a SAFEARRAY of VARIANTs by reference In and Out, so the callee may
        /// replace the caller's array. The result is a SAFEARRAY of BSTRs converted to string[].
        /// Nothing in the signature ties its length to that of Values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_BSTR)]
        public virtual extern string[] GetStringArray([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_VARIANT)] ref object[] Values);
        
        /// <summary>
        /// Returns the same BSTR SAFEARRAY as GetStringArray, but its input is a VBA collection
        /// passed In by interface pointer, so the caller's collection reference cannot be replaced.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_BSTR)]
        public virtual extern string[] GetStringArrayFromCollection([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] VBA.Collection Values);
        
        /// <summary>
        /// Value is a VBRUN.Licenses interface passed by reference In and Out. The call returns
        /// nothing, so its effect shows only through that object or through a replaced reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
        public virtual extern void AddControlLicenses([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.Licenses Value);
        
        /// <summary>
        /// Takes nothing and returns nothing; a failure surfaces only as a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
        public virtual extern void ShowProEditionFeatures();
        
        /// <summary>
        /// Value is a VARIANT by reference In and Out, so the callee may rewrite the caller's value
        /// as well as return a VARIANT_BOOL verdict. MaxDecimalPart, IsFinalValue and
        /// RoundValueAsNeeded have OptionalAttribute without defaults, so omitting them sends 0,
        /// false and false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
        public virtual extern bool ValidateValue([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value, [System.Runtime.InteropServices.In()] EvmeVio.DataTypeEnum DataType, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] int MaxDecimalPart, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] bool IsFinalValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] bool RoundValueAsNeeded);
        
        /// <summary>
        /// Unlike ValidateValue, IsFinalValue defaults to true here, IsCurrencyDataType defaults to
        /// false, and RoundValueAsNeeded is an In and Out flag defaulting to false that the callee
        /// may overwrite. ValidateNumericValue(ref v, 5, 2) therefore sends IsFinalValue true,
        /// IsCurrencyDataType false and RoundValueAsNeeded false, and v may come back changed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
        public virtual extern bool ValidateNumericValue([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value, [System.Runtime.InteropServices.In()] int MaxIntegerPart, [System.Runtime.InteropServices.In()] int MaxDecimalPart, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(true)] bool IsFinalValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool IsCurrencyDataType, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] [System.Runtime.InteropServices.Out()] ref bool RoundValueAsNeeded);
        
        /// <summary>
        /// All four parameters are In by value: two EvmeVio.DataTypeEnum values and two int
        /// lengths, taken in source, source, destination, destination order. The answer is a single
        /// VARIANT_BOOL and nothing is written back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        public virtual extern bool ValidateDataTypes([System.Runtime.InteropServices.In()] EvmeVio.DataTypeEnum SourceDataType, [System.Runtime.InteropServices.In()] int SourceMaxLen, [System.Runtime.InteropServices.In()] EvmeVio.DataTypeEnum DestinationDataType, [System.Runtime.InteropServices.In()] int DestinationMaxLen);
        
        /// <summary>
        /// Takes and returns a VARIANT, so the runtime type of the result is whatever the callee
        /// stores in it. Check or convert it before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809384)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object ConvertUSDecimalToCurrentLocaleDecimal([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// InValue and OutValue are both VARIANTs by reference In and Out, so either caller
        /// variable may change. With no return value, the outcome is read only from those two
        /// variables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809385)]
        public virtual extern void AssignValue([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object InValue, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object OutValue);
        
        /// <summary>
        /// Takes a BSTR and returns a BSTR. The input is In only, so the result must be taken from
        /// the return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetSQLSafeString([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Has the same BSTR-in, BSTR-out shape as GetSQLSafeString, under its own dispatch ID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809387)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetSQLSafeStringLike([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// The bool goes in as a VARIANT_BOOL, but the result is a 32-bit int rather than a bool,
        /// so the caller gets a number.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809388)]
        public virtual extern int GetSQLSafeBoolean([System.Runtime.InteropServices.In()] bool Value);
        
        /// <summary>
        /// Form is an IDispatch passed by value, and the VARIANT_BOOL result is the only feedback.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        public virtual extern bool SetMDIBackground([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Form);
        
        /// <summary>
        /// hwnd has OptionalAttribute without a default, so omitting it sends 0. ForceConfig
        /// defaults to false. Advertise is an optional In and Out flag defaulting to false; only a
        /// caller that passes its own variable sees a value the callee writes back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809391)]
        public virtual extern void StartDynaUpdater([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()] int hwnd, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool ForceConfig, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] [System.Runtime.InteropServices.Out()] ref bool Advertise);
        
        /// <summary>
        /// SilentMode is the only parameter: an optional In and Out flag defaulting to true, so
        /// StartTordezoUpdater() sends true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809392)]
        public virtual extern void StartTordezoUpdater([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(true)] ref bool SilentMode);
        
        /// <summary>
        /// Takes no parameters and returns nothing; any failure arrives as a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809393)]
        public virtual extern void InstallAutomationManager();
        
        /// <summary>
        /// Takes no parameters and returns nothing, like InstallAutomationManager.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809394)]
        public virtual extern void UninstallAutomationManager();
        
        /// <summary>
        /// Path is an In BSTR and the result is a separate BSTR, so the caller's path string is
        /// unchanged.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809395)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetNextConfigFolder([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        
        /// <summary>
        /// ObjectType crosses as the underlying integer of the EvmeVio.DynaObjectType enum and ID
        /// as a BSTR. No result comes back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809396)]
        public virtual extern void UpdateUsageData([System.Runtime.InteropServices.In()] EvmeVio.DynaObjectType ObjectType, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ID);
        
        /// <summary>
        /// The EditionEnum value crosses as its underlying integer, and the description returns as
        /// a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809397)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetEditionDescription([System.Runtime.InteropServices.In()] EditionEnum Edition);
        
        /// <summary>
        /// Action is a LormeVio.ISyncAction interface pointer handed to the callee. Transactional
        /// defaults to true, so ExecuteExclusive(a) sends true. This interface is a different type
        /// from the ISyncActionProvider that UpdateDatabaseActions returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809398)]
        public virtual extern bool ExecuteExclusive([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.ISyncAction Action, [System.Runtime.InteropServices.In()] bool Transactional=true);
        
        /// <summary>
        /// Takes a user name as a BSTR and returns a VARIANT_BOOL. BlockUser takes the same single
        /// parameter type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809399)]
        public virtual extern bool IsUserLoggedOnRemotely([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UserName);
        
        /// <summary>
        /// Takes a single BSTR user name and returns a VARIANT_BOOL. Unlike BlockUsers, no
        /// collection is written back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809400)]
        public virtual extern bool BlockUser([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UserName);
        
        /// <summary>
        /// UsersToUnBlock is a VBA collection by reference In and Out, so the callee may replace
        /// the caller's collection reference. Wait defaults to true and Connection to a null
        /// IDispatch. RestoreUsersBlockStatus takes the same ref collection type, so the collection
        /// left in the caller's variable here can be passed there as it is.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809401)]
        public virtual extern bool BlockUsers([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection UsersToUnBlock, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(true)] bool Wait, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] SysaFen.CConnection Connection);
        
        /// <summary>
        /// Shares the by-reference UsersToUnBlock collection and the optional Connection,
        /// defaulting to a null IDispatch, with BlockUsers, but has no Wait parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809402)]
        public virtual extern bool RestoreUsersBlockStatus([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection UsersToUnBlock, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] SysaFen.CConnection Connection);
        
        /// <summary>
        /// Culture is optional and defaults to a null IDispatch through IDispatchConstantAttribute,
        /// so ValidateRegionalSettings() sends no culture object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809411)]
        public virtual extern bool ValidateRegionalSettings([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstantAttribute()] LormeVio.ICulture Culture);
        
        /// <summary>
        /// Takes no parameters and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809423)]
        public virtual extern void ShowEasterEgg();
        
        /// <summary>
        /// HelpContextID defaults to 0, so ShowHelp() sends 0 as the context.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809424)]
        public virtual extern void ShowHelp([System.Runtime.InteropServices.In()] int HelpContextID=0);
        
        /// <summary>
        /// Control is any IDispatch object and AutoSize defaults to true, so SetLabelAsLink(c)
        /// sends true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809425)]
        public virtual extern void SetLabelAsLink([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Control, [System.Runtime.InteropServices.In()] bool AutoSize=true);
        
        /// <summary>
        /// Returns a stdole.StdPicture as an interface pointer; its runtime callable wrapper holds
        /// a COM reference until released.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809426)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern stdole.StdPicture GetHandCursor();
        
        /// <summary>
        /// Takes the same IDispatch Control as SetLabelAsLink but has no AutoSize flag, and it
        /// returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809427)]
        public virtual extern void SetLinkAsLabel([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Control);
        
        /// <summary>
        /// Value is a BSTR and the result a VARIANT, so the managed type of the result depends on
        /// what the callee returns. Check it before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809428)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object Evaluate([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);
        
        /// <summary>
        /// Takes nothing and returns a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809429)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetSystemManagerFileName();
        
        /// <summary>
        /// AutoStartAction crosses as its integer value with two BSTRs, Application and Parameters.
        /// IsRunOnceConfigured takes the same enum type on its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809430)]
        public virtual extern bool AddToRunOnce([System.Runtime.InteropServices.In()] AutoStartActionEnum AutoStartAction, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Application, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Parameters);
        
        /// <summary>
        /// Takes one AutoStartActionEnum value by value and returns a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809431)]
        public virtual extern bool IsRunOnceConfigured([System.Runtime.InteropServices.In()] AutoStartActionEnum AutoStartAction);
        
        /// <summary>
        /// Properties has OptionalAttribute without a default, so omitting it sends null. The
        /// returned document type matches LaunchSystemManager's CommunicationDocument parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809432)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMDocument2 CreateCommunicationDocument([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.CProperties Properties);
        
        /// <summary>
        /// Action is an optional In and Out enum. A caller that passes its own variable gets back
        /// whatever value the callee writes there, while omitting it sends the enum's zero value
        /// and discards anything written back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809434)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMDocument2 GetStartupDocument([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.OptionalAttribute()] ref AutoStartActionEnum Action);
        
        /// <summary>
        /// Takes no input and returns a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809435)]
        public virtual extern bool IsMessengerAvailable();
        
        /// <summary>
        /// Takes no input and returns a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809436)]
        public virtual extern bool IsDashboardAvailable();
        
        /// <summary>
        /// Class is required. ServerName has OptionalAttribute without a default, so omitting it
        /// sends a null BSTR. The result is an IDispatch pointer that arrives in C# as object and
        /// needs late binding or a cast to a known interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809437)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateObject([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Class, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ServerName);
        
        /// <summary>
        /// Controls and Container are IDispatch objects passed by reference In and Out, so the
        /// callee may replace either caller reference. ProgID and Name are plain BSTRs, and the
        /// created object returns as an IDispatch.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809438)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateControl([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object Controls, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ProgID, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] ref object Container);
        
        /// <summary>
        /// Takes a BSTR and returns a BSTR; the caller's ProgID string is not changed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809439)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetVersionedProgID([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ProgID);
        
        /// <summary>
        /// Takes no input; the VARIANT_BOOL result is the only outcome.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809440)]
        public virtual extern bool ShowMessengerHistory();
        
        /// <summary>
        /// Value goes in as an IDispatch by value and a BSTR name comes back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809442)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetObjectTypeName([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Value);
        
        /// <summary>
        /// Takes no input and returns a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809443)]
        public virtual extern bool IsMessengerRunning();
        
        /// <summary>
        /// ComPort is a 16-bit short and Data a BSTR. Settings defaults to the comma-separated
        /// baud, parity, data bits and stop bits form, so omitting it sends 19200 baud, no parity,
        /// 8 data bits and 1 stop bit.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809444)]
        public virtual extern bool SendDataToSerialPort([System.Runtime.InteropServices.In()] short ComPort, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Settings="19200,n,8,1");
        
        /// <summary>
        /// Maps an EvmeVio.DataTypeEnum value, sent as its integer, to a BSTR. ValidateValue and
        /// ValidateDataTypes take the same enum type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809445)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetXMLDataType([System.Runtime.InteropServices.In()] EvmeVio.DataTypeEnum DataType);
        
        /// <summary>
        /// Takes no parameters and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809446)]
        public virtual extern void RunMessenger();
        
        /// <summary>
        /// Takes no parameters and returns nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809447)]
        public virtual extern void RunTranslator();
        
        /// <summary>
        /// hwnd and the result are both 32-bit ints, and Prop is a BSTR name.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809449)]
        public virtual extern int GetWindowProp([System.Runtime.InteropServices.In()] int hwnd, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Prop);
        
        /// <summary>
        /// Returns an IAction interface pointer for a BSTR ID; a null pointer from the callee
        /// arrives as null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809451)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern IAction GetGlobalAction([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ID);
        
        /// <summary>
        /// Takes no input and returns a LormeVio.CProperties object by interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809452)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern LormeVio.CProperties GetCountriesList();
        
        /// <summary>
        /// Country crosses as its integer value. Culture has OptionalAttribute without a default,
        /// so omitting it sends null.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809453)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetCountryDesc([System.Runtime.InteropServices.In()] DynaCountries Country, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.ICulture Culture);
        
        /// <summary>
        /// Takes the same DynaCountries input as GetCountryDesc and GetCountryCode, but returns a
        /// 32-bit int instead of a string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809454)]
        public virtual extern int GetCountryDescId([System.Runtime.InteropServices.In()] DynaCountries Country);
        
        /// <summary>
        /// Takes a DynaCountries value and returns a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809455)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetCountryCode([System.Runtime.InteropServices.In()] DynaCountries Country);
        
        /// <summary>
        /// SyncVersionOnly defaults to false, so SyncViewsMetaData() sends false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809457)]
        public virtual extern bool SyncViewsMetaData([System.Runtime.InteropServices.In()] bool SyncVersionOnly=false);
        
        /// <summary>
        /// All six parameters are required and In by value: two int versions followed by four bool
        /// flags. Keep that order in positional calls, since the compiler cannot catch four
        /// adjacent bools passed in the wrong order; named arguments avoid this. The result is an
        /// ISyncActionProvider interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809458)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ISyncActionProvider UpdateDatabaseActions([System.Runtime.InteropServices.In()] int SystemDBVersion, [System.Runtime.InteropServices.In()] int SystemObjectsVersion, [System.Runtime.InteropServices.In()] bool DatabaseCreation, [System.Runtime.InteropServices.In()] bool UpdateSystemDB, [System.Runtime.InteropServices.In()] bool UpdateSystemObjects, [System.Runtime.InteropServices.In()] bool UpdateDashboardSystemLayouts);
        
        /// <summary>
        /// PageName and UseHTTPS are In. Parameters is an optional In and Out BSTR: a caller that
        /// passes its own variable may see it rewritten, while omitting it sends null and drops
        /// anything written back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809459)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetRedirectURL([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PageName, [System.Runtime.InteropServices.In()] bool UseHTTPS, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Out()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Parameters);
        
        /// <summary>
        /// Takes no input and returns a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809460)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetOnlineLang();
        
        /// <summary>
        /// Takes no input and returns a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809461)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetOnlineBaseCultureValue();
    }
}
