/*
 * Declares managed wrappers for five COM classes, all of the same shape: each is a ComImport type
 * whose methods and property accessors are extern, so the runtime supplies their bodies and
 * forwards every call, read or write to the COM object registered under the class's Guid. Creating
 * one with new activates that COM object, and the wrapper keeps no managed state or logic of its
 * own. Strings cross as BSTRs, parameters typed object and marked Struct cross as VARIANTs, and
 * XML elements cross as MSXML DOM interfaces. Nothing on the managed side enforces an order of
 * calls, so any ordering rules, such as opening before navigating, live inside the COM objects.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using System.Collections.Generic;
using ADODB;
using MSXML2;
using EvmeVio;

namespace RalleRix
{
    /// <summary>
    /// FCanCreate lets managed code activate the class with new, and ClassInterfaceType.None means
    /// no class interface is generated, so callers reach these members through the implemented
    /// interfaces or the class type. The Guid must match the registered class ID, or activation
    /// fails.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("D80E59DB-5EB6-47D3-8722-6A2E89BD4C3E")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CHeaderClass : _CHeader, CHeader, _ISection, _IView, _IEventSource, _IRecordsetInfo, _ISubSection, _ISectionConfig, _IExternalData, _IDataSet
    {
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime gives no managed body; the runtime routes the
        /// call through the matching COM interface slot and turns a failing HRESULT into an
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool IsCustomized();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void AutoLoad();

        /// <summary>
        /// The stream object is passed by interface pointer, so the COM side reads it directly
        /// rather than receiving a copy of its bytes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void OpenRecordsetFromStream([In][MarshalAs(UnmanagedType.Interface)] Stream Stream);

        /// <summary>
        /// ID is an optional VARIANT; if a C# caller leaves it out, the compiler passes
        /// Type.Missing, which reaches COM as a parameter-not-found VARIANT rather than a null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Locate([In][Optional][MarshalAs(UnmanagedType.Struct)] object ID);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void EndLocate();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Add();

        /// <summary>
        /// The validation error object comes back through the ref argument, so a caller that wants
        /// the details must pass a variable and read it after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Delete([In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MovePrevious();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveNext();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveFirst();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool MoveLast();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Find([In][MarshalAs(UnmanagedType.BStr)] string Field, [In][MarshalAs(UnmanagedType.Struct)] object Value);

        /// <summary>
        /// Left-out arguments take these values: Criterias and CustomSelect become empty strings,
        /// ParentID becomes 0, OpenOptions becomes its enum's zero value, Parameters becomes
        /// Type.Missing and KeySetMode becomes false. For example, OpenObject(mode) sends (mode,
        /// "", 0, "", 0, Missing, false).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool OpenObject(
            [In] OpenModeEnum OpenMode,
            [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Criterias, 
            [In][Optional][DefaultParameterValue(0)] int ParentID, 
            [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string CustomSelect, 
            [In][Optional] OpenOptionsEnum OpenOptions, 
            [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters, 
            [In] bool KeySetMode = false);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void CloseObject();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Refresh();

        /// <summary>
        /// With no arguments this asks for all values with ResyncAll true, so narrowing a resync
        /// needs both arguments set on purpose.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Resync([In] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues, 
            [In] bool ResyncAll = true);

        /// <summary>
        /// Leaving ID out passes 0, since an optional int without a default gets default(int); the
        /// error details return through the ref argument as in Delete.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Save([In][Optional] int ID, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Cancel();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool CancelUpdate();

        /// <summary>
        /// Called with no argument, Field is passed as an empty string, not null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Sort([In][MarshalAs(UnmanagedType.BStr)] string Field = "");

        /// <summary>
        /// Unlike Delete and Save, the error argument here is not optional, so every caller must
        /// supply a variable; CurrentOnly defaults to false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Validate([In] bool Final, [In][Out][MarshalAs(UnmanagedType.Interface)] ref IDataValidationError DataValidationError, [In] bool CurrentOnly = false);

        /// <summary>
        /// Conflicts is an in/out interface reference, so the COM side may replace the object the
        /// caller passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ResolveConflicts([In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref CConflicts Conflicts);
        /// <summary>
        /// Every property below is an extern accessor with InternalCall, so each read calls into
        /// COM again; a value is not cached between reads.
        /// </summary>
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool EOF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.SectionArea Area { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IDataSet DataSet { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMembers Members { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IPermissions Permissions { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMember RelationMember { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Position is the only property here with a setter; assigning it forwards the new value to
        /// the COM object.
        /// </summary>
        public virtual extern int Position { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// The LormeVio namespace is not imported by the usings, so its types are written fully
        /// qualified.
        /// </summary>
        public virtual extern global::LormeVio.CProperties Properties { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISections Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IIndexes Indexes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Parent { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Open defaults to false, so SubSection() and SubSection(false) send the same call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.ISection SubSection(bool Open = false);
    }

    /// <summary>
    /// Wraps a COM class that also implements LormeVio's XML-serializable interface, so it can
    /// write itself to and read itself from an MSXML element.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("C7592FD6-2210-411E-ABA3-DA23239FAA6E")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CIndexClass : _CIndex, CIndex, LormeVio._IXMLSerializable, _IIndex
    {
        /// <summary>
        /// The element is passed by reference and a DOM element is returned; which of them holds
        /// the serialized form is decided by the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        /// <summary>
        /// The clone is returned through the IIndex interface rather than as CIndexClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IIndex GetClone();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool IndexedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool IncludedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);

        /// <summary>
        /// Takes no arguments and returns nothing, so its effect shows only through later reads of
        /// Fields, GetFieldsString or the two field-exists checks.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void RecoverIndexedFieldsFromFieldsString();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetFieldsString();
        public virtual extern string Fields { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool Unique { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Collection wrapper whose items cross as IIndex interfaces; it shares the XML serialize and
    /// clone pattern used by CIndexClass.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("36BEC77C-4D3E-4A0C-8F8F-345D840FD37C")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CIndexesClass : _CIndexes, CIndexes, LormeVio._IXMLSerializable, _IIndexes
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IIndexes GetClone();

        /// <summary>
        /// Add takes any IIndex, so an index returned by CIndexClass.GetClone can be passed in
        /// directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Add([In][MarshalAs(UnmanagedType.Interface)] IIndex Item);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// Index is a VARIANT, so the parameter type does not limit what may be passed; what the
        /// COM side accepts as a key is not visible here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// The custom marshaler turns the COM enumerator into an IEnumerator, which lets callers
        /// use foreach over the collection; FHidden only hides the member from type-library
        /// browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Wraps a COM class that exposes just these two methods; the explicit DispId values fix the
    /// dispatch identifiers that late-bound callers use, so they must not change.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("63928531-3276-42C9-9C3F-0BDE4BB0414A")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CInterProcessEventClass : _CInterProcessEvent, CInterProcessEvent
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030000)]
        public virtual extern void RaiseSXLUpdatedEvent([In][MarshalAs(UnmanagedType.BStr)] string Key);

        /// <summary>
        /// uMsg is a 16-bit short, so a message number outside -32768..32767 cannot be passed as it
        /// stands.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030004)]
        public virtual extern bool MessageReceived([In] short uMsg, [In][MarshalAs(UnmanagedType.BStr)] string msg);
    }

    /// <summary>
    /// Language wrapper: besides the XML serialize pair it can be cloned and loaded from an XML
    /// string.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("AF051D67-5498-448B-BC22-E41758C31576")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CLangClass : _CLang, CLang, LormeVio._IXMLSerializable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CLang GetClone();

        /// <summary>
        /// XML is passed as a whole string rather than a DOM element; UseNewParser defaults to
        /// true, so a caller must pass false on purpose to get the other setting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030006)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.BStr)] string XML, [In] bool UseNewParser = true);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }

    /// <summary>
    /// Wraps a COM class that loads from XML text and returns strings; its DispId values, like
    /// those of the classes above, must stay in step with the COM type library.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("B38045BF-C8F9-487A-84AD-5847ED49A349")]
    [ClassInterface(ClassInterfaceType.None)]
    public class CLangTagClass : _CLangTag, CLangTag, LormeVio._IXMLSerializable
    {
        /// <summary>
        /// LoadAllAttributes defaults to true; the method returns the COM side's boolean result and
        /// is the only Load in this file that returns a value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030003)]
        public virtual extern bool Load([In][MarshalAs(UnmanagedType.BStr)] string XML, [In] bool LoadAllAttributes = true);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030004)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetLangTag();

        /// <summary>
        /// Culture is optional; when it is left out, the compiler passes Type.Missing for the
        /// interface parameter, and the COM object picks the text to return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030005)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetText([In][Optional][MarshalAs(UnmanagedType.Interface)] LormeVio.ICulture Culture);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CLangTag GetClone();

        /// <summary>
        /// Same XML serialize and deserialize pair as the other serializable wrappers, with the
        /// element passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }

}
