/*
 * Declares managed views of COM types so .NET code can call them. These are a recordset interface
 * with cursor, edit, batch and paging members, a dispatch interface for recordset fetch
 * notifications with matching delegates, several enums, and coclass wrappers for a control
 * wrapper, an add-on and an attribute. Every member is extern with InternalCall, so no managed
 * body runs, and the runtime marshals each call to the COM object. BSTR, VARIANT and interface
 * arguments are converted as their MarshalAs attributes say. Enum numbers cross the boundary as
 * plain integers.
 */
namespace SysaFen
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using System.Runtime.CompilerServices;
    using Microsoft.CSharp;

    /// <summary>
    /// Casting a COM object to this ComImport interface makes the runtime query the object for this
    /// Guid, so a mismatched Guid shows up as an InvalidCastException at the cast, not at a later
    /// call.
    /// </summary>
    [Guid("0E84BA98-10C1-4477-8E26-DAF070EBC999"), TypeLibType(4304)]
    [ComImport]
    public interface _CRecordset
    {
        [DispId(0x60030018), MethodImpl(MethodImplOptions.InternalCall)]
        void Cancel();
        [DispId(0x60030019), MethodImpl(MethodImplOptions.InternalCall)]
        void CancelUpdate();
        [DispId(0x6003001A), MethodImpl(MethodImplOptions.InternalCall)]
        void CancelBatch();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6003001C)]
        void AddNew();
        /// <summary>
        /// Connection goes by ref with In and Out, so the component can write a different reference
        /// back into the caller's variable. OpenOptions is ooDefault when omitted, and Parameters
        /// travels as a VARIANT that may be left out.
        /// </summary>
        [DispId(0x6003001E), MethodImpl(MethodImplOptions.InternalCall)]
        bool OpenRS([In] [Out] [MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [In] [MarshalAs(UnmanagedType.BStr)] string CommandText, [In] EvmeVio.OpenModeEnum OpenMode, [Optional, DefaultParameterValue(EvmeVio.OpenOptionsEnum.ooDefault), In] EvmeVio.OpenOptionsEnum OpenOptions, [Optional, In] [MarshalAs(UnmanagedType.Struct)] object Parameters);
        [DispId(0x6003001F), MethodImpl(MethodImplOptions.InternalCall)]
        bool OpenRSFromStream([MarshalAs(UnmanagedType.Interface), In] ADODB.Stream Stream);
        [DispId(0x60030020), MethodImpl(MethodImplOptions.InternalCall)]
        void CloseRecordset();
        [DispId(0x60030021), MethodImpl(MethodImplOptions.InternalCall)]
        void Move([In] int Count);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030022)]
        void MoveNext();
        [DispId(0x60030023), MethodImpl(MethodImplOptions.InternalCall)]
        void MovePrevious();
        [DispId(0x60030024), MethodImpl(MethodImplOptions.InternalCall)]
        bool MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030025)]
        bool MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030026)]
        void Find([MarshalAs(UnmanagedType.BStr), In] string Query);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030027)]
        void Delete();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030028)]
        void DeleteBatch();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030029)]
        void Requery();
        /// <summary>
        /// Both arguments have defaults, so a bare Resync() sends ResyncAll = true and
        /// dsResyncAllValues.
        /// </summary>
        [DispId(0x6003002A), MethodImpl(MethodImplOptions.InternalCall)]
        void Resync([In] bool ResyncAll=true, [In] EvmeVio.DataSetResyncEnum ResyncValues=EvmeVio.DataSetResyncEnum.dsResyncAllValues);
        /// <summary>
        /// The getter and setter here form one COM property and share DispId 0x6803000C. The
        /// bookmark travels as a VARIANT, so it arrives as a boxed object that can be passed back
        /// to set_Bookmark unchanged.
        /// </summary>
        [DispId(0x6803000C), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Bookmark();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6803000C), SpecialName]
        void set_Bookmark([In] [Out] [MarshalAs(UnmanagedType.Struct)] ref object p0);
        /// <summary>
        /// Because this is a ComImport interface, C# lets a caller omit ref and pass a plain value.
        /// The compiler then uses a hidden temporary, and any string the component writes back into
        /// Field is lost.
        /// </summary>
        [DispId(0x6003002B), MethodImpl(MethodImplOptions.InternalCall)]
        void Sort([In] [Out] [MarshalAs(UnmanagedType.BStr)] ref string Field);
        [DispId(0x6003002F), MethodImpl(MethodImplOptions.InternalCall)]
        void Update();
        /// <summary>
        /// Force defaults to false, so UpdateBatch() sends false.
        /// </summary>
        [DispId(0x60030030), MethodImpl(MethodImplOptions.InternalCall)]
        void UpdateBatch([In] bool Force=false);
        /// <summary>
        /// CacheSize, PageSize and AbsolutePage each appear as a get_/set_ pair sharing one DispId
        /// (0x68030009, 0x68030008 and 0x68030007). The setters take the int by ref, so a value
        /// written back by the component only reaches the caller through a variable.
        /// </summary>
        [SpecialName, DispId(0x68030009), MethodImpl(MethodImplOptions.InternalCall)]
        int get_CacheSize();
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030009)]
        void set_CacheSize([In] [Out] ref int p0);
        [SpecialName, DispId(0x68030008), MethodImpl(MethodImplOptions.InternalCall)]
        int get_PageSize();
        [SpecialName, DispId(0x68030008), MethodImpl(MethodImplOptions.InternalCall)]
        void set_PageSize([In] [Out] ref int p0);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030007)]
        int get_AbsolutePage();
        [DispId(0x68030007), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_AbsolutePage([Out] [In] ref int p0);
        /// <summary>
        /// All three arguments are optional and by ref. Rows defaults to -1, and an omitted Start
        /// or Fields is sent as a missing VARIANT. The result comes back as a VARIANT boxed in
        /// object.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030004)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_GetRows([Optional, In] [Out] [DefaultParameterValue(-1)] ref int Rows, [MarshalAs(UnmanagedType.Struct), In, Optional, Out] ref object Start, [MarshalAs(UnmanagedType.Struct), Optional, In, Out] ref object Fields);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030031)]
        void ReplaceNull();
        /// <summary>
        /// Conflicts is optional and by ref, so a caller that passes a variable can receive an
        /// interface the component writes back into it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030032)]
        bool ResolveConflicts([Optional, In] [Out] [MarshalAs(UnmanagedType.Interface)] ref EvmeVio.CConflicts Conflicts);
		bool EOF { get; }
		bool BOF { get; }
		bool HasRecords { get; }
		int RecordCount { get; }
		EvmeVio.DatasetStateEnum State { get; }
		CFields Fields { [return: MarshalAs(UnmanagedType.Interface)] get; }
        object get_Collect([In, MarshalAs(UnmanagedType.Struct)] object Index, [In] ADODB.DataTypeEnum Type);
    }

    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, so these members are reached through
    /// IDispatch::Invoke by DispIds 1 to 4, not through a vtable. Each method matches one delegate
    /// below by name and parameters.
    /// </summary>
    [TypeLibType(4240)]
    [Guid("42869BFD-8AE2-4846-AC07-62DA126744E0"), InterfaceType((short)2)]
    [ComImport]
    public interface __CRecordset
    {
        /// <summary>
        /// PreserveSig keeps the declared void signature instead of turning a failing HRESULT into
        /// a managed exception.
        /// </summary>
        [DispId(1), PreserveSig, MethodImpl(MethodImplOptions.InternalCall)]
        void InitialFetchComplete();
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig, DispId(2)]
        void FetchProgress([In] int Progress, [In] int MaxProgress);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3), PreserveSig]
        void FetchComplete();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void FieldsResetted();
    }

    /// <summary>
    /// ComVisible(false) hides these delegates from COM. Their parameter lists copy the
    /// __CRecordset methods, so a FetchProgress handler receives the same two ints, Progress and
    /// MaxProgress.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CRecordset_FetchProgressEventHandler([In] int Progress, [In] int MaxProgress);

    [ComVisible(false)]
    public delegate void __CRecordset_FetchCompleteEventHandler();

    [ComVisible(false)]
    public delegate void __CRecordset_FieldsResettedEventHandler();

    [ComVisible(false)]
    public delegate void __CRecordset_InitialFetchCompleteEventHandler();
}
namespace BelraRen
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Windows.Forms;
    using System.Runtime.CompilerServices;
    using Microsoft.CSharp;

    /// <summary>
    /// Members are listed out of numeric order, and only the explicit numbers matter. Reordering
    /// the lines is harmless, but renumbering changes what the component receives. aeExportEditSet
    /// is 0, so it is also default(ActionExecute) for an unset field.
    /// </summary>
    [Guid("B107E007-B079-49E8-A68F-2C8CD59857D2")]
    public enum ActionExecute
    {
        aeCommit = 4,
        aeExportEditSet = 0,
        aeImportAddon = 2,
        aeImportEditSet = 1,
        aeRemoveCustomizations = 3,
        aeUninstallAddon = 5
    }

    /// <summary>
    /// aoftNone is 0, so an uninitialised field of this type already means no action.
    /// </summary>
    [Guid("5A2A1E8A-9063-40E3-876B-4D072F761BAC")]
    public enum ActionOnFetchComplete
    {
        aoftAddNewRecord = 2,
        aoftAddNewRecordAfterLoad = 4,
        aoftMoveLastRecord = 1,
        aoftNone = 0,
        aoftShowQuickList = 3
    }

    /// <summary>
    /// afAverage is 0, so default(AggregateFunctionEnum) is the average, not the sum; a field that
    /// is never set would request an average.
    /// </summary>
    [Guid("C6B0334B-7725-463D-85FA-2F6D4891CD49")]
    public enum AggregateFunctionEnum
    {
        afAverage = 0,
        afMax = 3,
        afMin = 2,
        afSum = 1
    }

    /// <summary>
    /// Numbering starts at 1, so default(AvailableLevels) is 0, which matches no named member and
    /// would be sent as a bare 0.
    /// </summary>
    [Guid("3C76D1DC-2DAC-4F89-9EC1-3EEC00B0779F")]
    public enum AvailableLevels
    {
        alAll = 1,
        alDaobjectAndSection = 2,
        alDataObjectOnly = 3
    }

    /// <summary>
    /// As with AvailableLevels, numbering starts at 1, so the default value 0 matches no member.
    /// amVarcharOnly is 2 and amSimpleTypes is 3 even though they are declared the other way round.
    /// </summary>
    [Guid("9FC604C9-1CDE-4BF2-87D7-EE26BB83957C")]
    public enum AvailableMembers
    {
        amAll = 1,
        amSimpleTypes = 3,
        amVarcharOnly = 2
    }

    /// <summary>
    /// ClassInterface 0 is ClassInterfaceType.None, so the class exposes only the interfaces it
    /// lists. Calling new on this ComImport class makes the runtime create the COM object
    /// registered under the Guid, and each extern member forwards to that object.
    /// </summary>
    [ClassInterface((short)0), Guid("0CA7CD8E-58A4-44E2-9A5B-0F2F3F1AD41B"), TypeLibType((short)2), ComImport]
    public class CARControlWrapperClass : _CARControlWrapper, CARControlWrapper, _IControlWrapper, EvmeVio._ISecurity, VelviDex._IEventList, VelviDex._IEventSource, VelviDex._IDataBound, _IDragHandler
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030010)]
        public extern virtual void IEventSource_MuteCustomEvent([In, MarshalAs(UnmanagedType.BStr)] string EventName, [In] bool State);
        /// <summary>
        /// Position is optional and by ref. Omitting it sends a missing VARIANT.
        /// </summary>
        [DispId(0x6003001D), MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ZOrder([Out, Optional, In, MarshalAs(UnmanagedType.Struct)] ref object Position);
        /// <summary>
        /// Two AttachControl overloads exist, and with ref arguments C# picks by the exact variable
        /// type. A ref object variable selects this IDispatch form, and a ref CControl variable
        /// selects the interface form below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AttachControl([Out, In, MarshalAs(UnmanagedType.IDispatch)] ref object Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsDataBound();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetSecurity([MarshalAs(UnmanagedType.BStr), In] string PermissionGUID, [In] bool Value);
        /// <summary>
        /// Same parameters as IEventSource_MuteCustomEvent above, but this one carries no DispId,
        /// so the two are separate members of the wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void MuteCustomEvent([MarshalAs(UnmanagedType.BStr), In] string EventName, [In] bool State);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetInfo([Out, In, MarshalAs(UnmanagedType.Interface)] ref EvmeVio.IMember Member);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AttachControl([Out, MarshalAs(UnmanagedType.Interface), In] ref CControl Control);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ReAttach();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Detach();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SelectControl([In] bool MultiSelection, [In] bool ActiveControl);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void UnselectControl();
        /// <summary>
        /// RaiseControlMoved defaults to true, so MoveControl(0, 0, 100, 50) sends true as the
        /// fifth argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void MoveControl([In] int Left, [In] int Top, [In] int Width, [In] int Height, [In, Optional, DefaultParameterValue(true)] bool RaiseControlMoved);
        /// <summary>
        /// ForceSelection defaults to false, so RaiseSelected() sends false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void RaiseSelected([Optional, In, DefaultParameterValue(false)] bool ForceSelection);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Refresh();
        /// <summary>
        /// DataField is a read/write BSTR. DataSource and DataValue below are typed object, so any
        /// value the component returns arrives boxed and needs a cast.
        /// </summary>
        public virtual extern string DataField { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern object DataSource { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern object DataValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        /// <summary>
        /// SupportedDataTypes has only a getter, so managed code can read it but not assign it.
        /// </summary>
        public virtual extern EvmeVio.DataTypeEnum SupportedDataTypes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Events1 and EventListener have only setters, so managed code can hand the wrapper an
        /// object but can never read it back.
        /// </summary>
        public virtual extern VelviDex.CControlEvents Events1 { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        public virtual extern VelviDex.IEventListener EventListener { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
    }

    /// <summary>
    /// A coclass created like CARControlWrapperClass. Kind, IsActive and Priority are read/write,
    /// while Identification, Developer, Licensing and Loader expose only getters.
    /// </summary>
    [Guid("5E7A3A89-07C9-4B6A-AC7D-27F39740BE7D"), ClassInterface((short)0), TypeLibType((short)2), ComImport]
    public class CAddonClass : _CAddon, CAddon, EvmeVio._IProperties, EvmeVio._IAddon, LormeVio._IXMLSerializable
    {
        public virtual extern EvmeVio.AddonKind Kind { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool IsActive { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern int Priority { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern EvmeVio.IAddonId Identification { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.IAddonDeveloper Developer { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.IAddonLicensing Licensing { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern EvmeVio.IAddonLoader Loader { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool UpdateDatabase();
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool SetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Struct), In] object Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetProperty([MarshalAs(UnmanagedType.BStr), In] string Name);
        /// <summary>
        /// Both arguments are optional, so Install() passes neither the installed add-on list nor a
        /// progress object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool Install([In, Optional, MarshalAs(UnmanagedType.Interface), IDispatchConstant] EvmeVio.IAddons InstalledAddons, [In, Optional, MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);
        /// <summary>
        /// Silent defaults to true, so Uninstall() sends Silent = true with no progress object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool Uninstall([In, Optional, DefaultParameterValue(true)] bool Silent, [Optional, MarshalAs(UnmanagedType.Interface), In] LormeVio.IProgress Progress);
        /// <summary>
        /// AllUsers is required here and in Deactivate, while InstalledAddons may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool Activate([In] bool AllUsers, [MarshalAs(UnmanagedType.Interface), Optional, In] EvmeVio.IAddons InstalledAddons);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool Deactivate([In] bool AllUsers);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool UpdateToCurrentVersion();
        /// <summary>
        /// The element is passed by ref, so the component may write a different element back into
        /// the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }

    /// <summary>
    /// Declares only the XML serialisation pair, and is created through its Guid the same way as
    /// the other coclasses.
    /// </summary>
    [Guid("17F36F32-2583-483E-A470-CC816B4B887A"), ClassInterface((short)0), TypeLibType((short)2), ComImport]
    public class CAttributeClass : _CAttribute, CAttribute, LormeVio._IXMLSerializable
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual MSXML2.IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref MSXML2.IXMLDOMElement Element);
    }
}
