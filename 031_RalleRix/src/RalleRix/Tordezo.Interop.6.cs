/*
 * Declares managed views of COM interfaces so that .NET code can call into a COM component through
 * runtime callable wrappers. Each interface is imported by its GUID, and its members carry
 * dispatch IDs and marshalling rules that turn strings into BSTRs, object arguments marked Struct
 * into VARIANTs and interface arguments into COM pointers. No member has a managed body, so every
 * call is forwarded by the runtime to the COM object behind the wrapper. No InterfaceType is
 * given, so the interfaces are dual and the declaration order of members fixes the vtable slots
 * the calls use.
 */
namespace RalleRix
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// The GUID must match the interface ID the COM object answers to in QueryInterface, or casting
    /// the COM object to this interface throws InvalidCastException.
    /// </summary>
    [ComImport, TypeLibType((short) 4304), Guid("CD8C0EB9-137A-4E88-BD03-079D2315079D")]
    public interface _CDesignerObjectUtils
    {
        /// <summary>
        /// OpenMode is passed by reference in both directions, so the COM side can change the mode
        /// value the caller holds after the call. Parameters travels as a VARIANT, so any
        /// automation-compatible value can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        bool ShowForm([In, MarshalAs(UnmanagedType.BStr)] string ObjectID, [In, Optional, DefaultParameterValue(false)] bool Modal, [In, Optional, Out, DefaultParameterValue(EvmeVio.FormOpenModeEnum.fomDefault)] ref EvmeVio.FormOpenModeEnum OpenMode, [In, Optional, MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(0)] int LocatorID, [In, Optional, MarshalAs(UnmanagedType.Interface)] EvmeVio.ISection Section, [In, Optional, DefaultParameterValue(EvmeVio.DynaObjectType.dotForm)] EvmeVio.DynaObjectType ObjectType, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Parameters);
        /// <summary>
        /// The result comes back as an IDispatch pointer typed as object, so callers use it
        /// late-bound or cast it. Criterias is an empty string when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object RunFrameworkReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, MarshalAs(UnmanagedType.BStr)] string Criterias = "");
        /// <summary>
        /// A call that passes only ReportID previews the report and shows the print dialog, because
        /// both flags default to true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        bool PrintReport([In, MarshalAs(UnmanagedType.BStr)] string ReportID, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string Criterias, [In, Optional, DefaultParameterValue(true)] bool PreviewReport, [In, Optional, DefaultParameterValue(true)] bool ShowPrintDialog, [In, Optional] bool UpdateUsageData, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties);
        /// <summary>
        /// xmlDocument and IsSystem are in/out references, so values set by the COM side reach the
        /// caller. Because the interface is ComImport, C# callers may leave out the ref keyword on
        /// these arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool IsDesignerObjectCustomized([In, MarshalAs(UnmanagedType.BStr)] string XML, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMDocument2 xmlDocument, [In, Out, Optional] ref bool IsSystem);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        bool ValidateExtensionModulesLicenses();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void UpdateAddonToCurrentVersion();
        /// <summary>
        /// Both arguments and the result cross the boundary as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetFieldValueFromDynaObjects([In, MarshalAs(UnmanagedType.BStr)] string FieldName, [In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
    }

    [ComImport, TypeLibType((short) 4304), Guid("C0D4066D-09F2-4BA0-9D86-9238FABE174B")]
    public interface _CEvent
    {
        /// <summary>
        /// EventParams and CustomParams are in/out references, so the event handlers on the COM
        /// side can replace what the caller passed. ForceExecutionOnNoRecord is false unless given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        void Raise([In, MarshalAs(UnmanagedType.Interface)] LormeVio.CProperties Properties, [In, Out, Optional, MarshalAs(UnmanagedType.IDispatch)] ref object EventParams, [In, Out, Optional, MarshalAs(UnmanagedType.Interface)] ref LormeVio.CParameters CustomParams, [In] bool ForceExecutionOnNoRecord = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CEvent Clone();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool FindFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Takes the old and new names as two separate BSTRs, in that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void UpdateFormActionName([In, MarshalAs(UnmanagedType.BStr)] string OldName, [In, MarshalAs(UnmanagedType.BStr)] string NewName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        void RemoveFormAction([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// These property accessors take vtable slots after the methods above, in declaration
        /// order, so moving them or inserting members before them changes which COM function each
        /// call reaches.
        /// </summary>
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        VBA.Collection Actions { [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport, TypeLibType((short) 4304), Guid("2EF7CB09-A86A-4589-98B9-50F10986F0C3")]
    public interface _CEvents : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM enumerator ID. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator, and new hides IEnumerable.GetEnumerator so foreach uses
        /// this marshalled version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CEvent NewEvent);
        /// <summary>
        /// Removal and the DoExist check below both look an event up by its name, not by position.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        void Remove([In, MarshalAs(UnmanagedType.BStr)] string EventName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        bool DoExist([In, MarshalAs(UnmanagedType.BStr)] string EventName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        bool HasActions();
        /// <summary>
        /// Terminate has a higher DispId than Count and Clone but is declared before them; vtable
        /// slots follow declaration order, not DispIds, so this order must stay as it is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        void Terminate();
        /// <summary>
        /// The default member: an event by its name (text) or by its position.
        /// </summary>
        CEvent this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [MethodImpl(MethodImplOptions.InternalCall), DispId(0)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Read-only; the getter alone carries the DispId.
        /// </summary>
        int Count { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CEvents Clone();
    }

    [ComImport, TypeLibType((short) 4304), Guid("82E541BF-3E14-488C-B383-41B09E819872")]
    public interface _CFeatures
    {
        /// <summary>
        /// The DateTime result is marshalled from an OLE Automation DATE value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        DateTime GetExpirationDateFromGuid([In, MarshalAs(UnmanagedType.BStr)] string GUID);
        /// <summary>
        /// ExpirationDate is optional and in/out, so the COM side can write an expiry date back
        /// into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)]
        bool IsPluginAccessLicensed([In, Out, Optional] ref DateTime ExpirationDate);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
        bool IsDashBoardProLicensed();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool IsDashBoardStandardLicensed();
    }

    [ComImport, Guid("CFA79C34-11A1-4A03-B76E-5614A6022219"), TypeLibType((short) 4304)]
    public interface _CInterProcessEvent
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        void RaiseSXLUpdatedEvent([In, MarshalAs(UnmanagedType.BStr)] string Key);
        /// <summary>
        /// uMsg is a 16-bit short, so any message code passed must fit in the range -32768 to
        /// 32767.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        bool MessageReceived([In] short uMsg, [In, MarshalAs(UnmanagedType.BStr)] string msg);
    }

    [ComImport, Guid("55CECE83-4964-4E9B-BBFE-9FF0A9AC7B7C"), TypeLibType((short) 4304)]
    public interface _CLang
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CLang GetClone();
        /// <summary>
        /// UseNewParser is true unless the caller passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        void Load([In, MarshalAs(UnmanagedType.BStr)] string XML, [In] bool UseNewParser = true);
    }

    [ComImport, TypeLibType((short) 4304), Guid("E72CE552-38E4-41C7-BB80-F200913A4874")]
    public interface _CLangTag
    {
        /// <summary>
        /// Unless told otherwise, all attributes are loaded; the result reports success as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool Load([In, MarshalAs(UnmanagedType.BStr)] string XML, [In] bool LoadAllAttributes = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetLangTag();
        /// <summary>
        /// Culture may be omitted; the text is chosen on the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CLangTag GetClone();
    }

    [ComImport, TypeLibType((short) 4304), Guid("DD159DA3-5024-4B13-8406-6079706D16EC")]
    public interface _CLangs : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] CLang Lang);
        /// <summary>
        /// Takes the culture ID and its value as two strings, culture ID first.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        void AddLang([In, MarshalAs(UnmanagedType.BStr)] string Lcid, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Lcid is an in/out BSTR reference, so the callee may replace the caller's string; pass a
        /// variable whose value may change after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CLang LookupParentCultures([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Lcid);
        /// <summary>
        /// Index is a VARIANT, so the call compiles with any object as the key.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Same enumerator pattern as in the events collection: the custom marshaler turns the COM
        /// enumerator into an IEnumerator for foreach.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000a)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000b)]
        bool Load([In, MarshalAs(UnmanagedType.BStr)] string XML);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000c)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CLangs GetClone();
        /// <summary>
        /// Sorts the collection in place on the COM side; nothing is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003000d)]
        void Sort();
    }
}
