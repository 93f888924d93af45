/*
 * Declares managed views of four COM dual interfaces so .NET code can drive an external
 * component's control collection, its designer customization helper, its database schema and
 * change-tracking helper, and a record-set wrapper. Each interface is ComImport with a fixed Guid
 * and InternalCall members, so no managed code runs here. Every call is forwarded by the runtime
 * to the native object that implements the interface. Objects such as CControl, CForm and
 * CConnection cross between these interfaces as interface pointers, so a value returned by one
 * helper can be passed straight into another.
 */
namespace BelraRen
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    using EvmeVio;

    /// <summary>
    /// The Guid and the order of the members together form the binary contract. There is no
    /// InterfaceType attribute, so the interface is treated as dual and early-bound calls go
    /// through vtable slots in the order written. Inserting, removing or reordering a member would
    /// invoke the wrong native method.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10d0), Guid("F686B525-CF2A-4E7A-B130-C925CCE3F603")]
    public interface _CControls : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM enumerator identifier. The custom marshaler wraps the
        /// native IEnumVARIANT as an IEnumerator so foreach can walk the collection. The new
        /// modifier is needed because IEnumerable already declares this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// Control is a ref marked In and Out, so the caller must pass a variable, and any pointer
        /// the component writes back replaces it after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)]
        void Add([In, MarshalAs(UnmanagedType.Interface), Out] ref CControl Control);
        /// <summary>
        /// Before and After are optional ints without a declared default, so when a C# caller omits
        /// them each is sent as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060005)]
        void AddEx([In, MarshalAs(UnmanagedType.Interface), Out] ref CControl Control, [In, Optional] int Before, [In, Optional] int After);
        /// <summary>
        /// AssociatedControl is marshaled as an IDispatch reference, so the object must support
        /// late binding. The returned CControl has the type that Add and AddEx accept.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060006)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl CreateControl([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object AssociatedControl);
        /// <summary>
        /// Remove takes an integer index, while RemoveControl takes a name and reports through its
        /// bool. In both, TerminateControl is true unless the caller passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060007)]
        void Remove([In] int Index, [In] bool TerminateControl = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060008)]
        bool RemoveControl([In, MarshalAs(UnmanagedType.BStr)] string ControlName, [In] bool TerminateControl = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000a)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl GetControl([In, MarshalAs(UnmanagedType.BStr)] string ControlName);
        /// <summary>
        /// Control is sent as IDispatch and passed by reference, so the caller's variable can be
        /// rewritten by the component.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000d)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl GetControlFromObject([In, Out, MarshalAs(UnmanagedType.IDispatch)] ref object Control);
        /// <summary>
        /// MustBeEnabled defaults to false, so a bare call does not ask for an enabled control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000f)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl GetControlByType([In] DynaControlType ControlType, [In] bool MustBeEnabled = false);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        CControl GetControlFromDataField([In, MarshalAs(UnmanagedType.BStr)] string DataField);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060014)]
        void SortOnTabIndex();
        /// <summary>
        /// SendToBack and BringToFront identify the control by name as a BSTR, not by the index
        /// that Remove uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060016)]
        void SendToBack([In, MarshalAs(UnmanagedType.BStr)] string ControlName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060017)]
        void BringToFront([In, MarshalAs(UnmanagedType.BStr)] string ControlName);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060018)]
        void Translate();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060019)]
        void Terminate();
    }

    /// <summary>
    /// The DispIds in this interface are not contiguous. Each must stay exactly as written, because
    /// late-bound callers reach a member only through its id.
    /// </summary>
    [ComImport, Guid("443A5D28-5038-4DF2-A295-9F84A26D3F89"), TypeLibType((short) 0x10d0)]
    public interface _CCustomizationHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060000)]
        void EditObjectInDesigner([In, MarshalAs(UnmanagedType.BStr)] string ObjectID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060001)]
        bool ImportObjectInDesigner([In, MarshalAs(UnmanagedType.BStr)] string pathImportDDO);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060002)]
        void CreateObject([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject Parent, [In] DynaObjectType ObjectType);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060003)]
        void CreateSystemTemplate([In, MarshalAs(UnmanagedType.BStr)] string SystemTemplateID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        RalleRix.CModules GetExtendedObjects([In] DynaObjectType ObjectType, [In, MarshalAs(UnmanagedType.Interface)] CForm ParentForm, [In] bool IncludeSystemObjects = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060005)]
        void DisplayCustomizationInformationForm([In, MarshalAs(UnmanagedType.Interface)] CForm Form);
        /// <summary>
        /// Action is an in-out ref with a default of dclaAutoConnect. C# lets callers omit ref
        /// arguments on COM interface methods, and then that default is sent. When a variable is
        /// passed, whatever the component writes back lands in it. An omitted SourceStatID is sent
        /// as 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060006)]
        void LaunchDesigner([In, MarshalAs(UnmanagedType.Interface), Optional] MSXML2.IXMLDOMDocument2 xmlDocument, [In, Out, Optional, DefaultParameterValue(DesignerCommandLineActionEnum.dclaAutoConnect)] ref DesignerCommandLineActionEnum Action, [In, Optional, DefaultParameterValue(false)] bool ForceNewProcess, [In, Optional] int SourceStatID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060007)]
        bool IsDesignerNetAvailable();
        /// <summary>
        /// The parameters mirror LaunchDesigner's, including the same Action default, so a call can
        /// be moved between the two.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060008)]
        void LaunchDesignerNet([In, MarshalAs(UnmanagedType.Interface), Optional] MSXML2.IXMLDOMDocument2 xmlDocument, [In, Out, Optional, DefaultParameterValue(DesignerCommandLineActionEnum.dclaAutoConnect)] ref DesignerCommandLineActionEnum Action, [In, Optional, DefaultParameterValue(false)] bool ForceNewProcess, [In, Optional] int SourceStatID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060012)]
        void AddExtentedFormToCoolBar([In, MarshalAs(UnmanagedType.Interface)] _IDesignerObject DesignerObject);
    }

    /// <summary>
    /// The schema and commit methods take the connection as an in-out ref, so it may be replaced on
    /// return. The Sync_ members take it by value, and all of them except the first mark it
    /// IDispatchConstant, so omitting it sends a null dispatch reference.
    /// </summary>
    [ComImport, Guid("4A729405-0D21-44A7-8168-FB9D32EAAB00"), TypeLibType((short) 0x10d0)]
    public interface _CDBHelper
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060002)]
        bool TableExists([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060003)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VBA.Collection GetTables([In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060004)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IMembers GetColumns([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection);
        /// <summary>
        /// GetViewColumns is the only schema query here without a connection parameter, and it
        /// takes a query text instead of a table name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060005)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IMembers GetViewColumns([In, MarshalAs(UnmanagedType.BStr)] string Query);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060012)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IIndexes GetIndexes([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection);
        /// <summary>
        /// DataObjects and DataObject are both in-out refs, so the caller's variables can be
        /// swapped by the component. Omitted flags give Silent false, UpdateIndexes true and
        /// RemoveDeletedColumns true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060018)]
        bool CommitDataObject([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObjects DataObjects, [In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObject DataObject, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress, [In] bool Silent = false, [In] bool UpdateIndexes = true, [In] bool RemoveDeletedColumns = true);
        /// <summary>
        /// Unlike CommitDataObject, Connection is required here, and AllowDrop and AllowCreate have
        /// no defaults, so every call must state both.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060019)]
        bool CommitRelations([In, Out, MarshalAs(UnmanagedType.Interface)] ref RalleRix.CDataObjects DataObjects, [In] bool AllowDrop, [In] bool AllowCreate, [In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress, [In] bool AllRelations = false);
        /// <summary>
        /// The flag order differs from CommitDataObject, because RemoveDeletedColumns comes before
        /// Silent. Positional arguments copied between the two calls would land in the wrong flags,
        /// and named arguments avoid that.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006001b)]
        bool CommitSections([In, Out, MarshalAs(UnmanagedType.Interface)] ref ISections Sections, [In, Optional, DefaultParameterValue(false)] bool IsExternalDataObject, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref SysaFen.CConnection Connection, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress, [In] bool RemoveDeletedColumns = true, [In] bool Silent = false, [In] bool UpdateIndexes = true, [In, MarshalAs(UnmanagedType.BStr)] string DataObjectID = "");
        /// <summary>
        /// Connection is a required ref here, while Progress may be omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060022)]
        void RemoveAllRelations([In, Out, MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection, [In, Out, MarshalAs(UnmanagedType.Interface), Optional] ref LormeVio.IProgress Progress);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060044)]
        bool Sync_ReActivateTrackChangesAndDeleteTriggers([In, MarshalAs(UnmanagedType.Interface), Optional] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006004d)]
        bool Sync_ValidDBUserRole([In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006004e)]
        bool Sync_ValidDBCompatibility([In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006004f)]
        bool Sync_ValidDBVersion([In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
        /// <summary>
        /// TableName is marshaled as a VARIANT here, unlike the BSTR in
        /// Sync_FillAutomatedFieldsValues, so the marshaler accepts any value that converts to a
        /// VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060051)]
        bool Sync_ActivateTrackChangesOnTable([In, MarshalAs(UnmanagedType.Struct)] object TableName, [In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
        /// <summary>
        /// Delay defaults to sdrUndefined, so a caller that omits it does not pick a retention
        /// delay.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060052)]
        bool Sync_ActivateTrackChangesOnDB([In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection, [In] RalleRix.SyncDataRetentionDelayEnum Delay = RalleRix.SyncDataRetentionDelayEnum.sdrUndefined);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060053)]
        bool Sync_DeActivateTrackChangesOnTable([In, MarshalAs(UnmanagedType.Struct)] object TableName, [In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060054)]
        bool Sync_FillAutomatedFieldsValues([In, MarshalAs(UnmanagedType.BStr)] string TableName, [In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] SysaFen.CConnection Connection);
    }

    /// <summary>
    /// None of the editing, value or navigation members takes a record argument, so they rely on
    /// state that the COM object keeps between calls.
    /// </summary>
    [ComImport, Guid("2833F7FA-CC52-4D62-B290-CDD001144D11"), TypeLibType((short) 0x10d0)]
    public interface _CDataSetWrapper
    {
        /// <summary>
        /// All four parameters are optional: OpenMode falls back to omDefault and ParentID to 0.
        /// Parameters is a VARIANT that C# sends as Type.Missing when omitted, which COM sees as an
        /// absent argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000c)]
        void OpenObject([In, Optional, DefaultParameterValue(OpenModeEnum.omDefault)] OpenModeEnum OpenMode, [In, MarshalAs(UnmanagedType.BStr), Optional] string Criterias, [In, Optional] int ParentID, [In, MarshalAs(UnmanagedType.Struct), Optional] object Parameters);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000d)]
        void CloseObject();
        /// <summary>
        /// ID defaults to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000e)]
        bool Save([In] int ID = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6006000f)]
        void AddNew();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060010)]
        void CancelUpdate();
        /// <summary>
        /// The three get_ members are parameterized property getters, declared as plain methods
        /// marked SpecialName. C# callers invoke them by these exact names with a field name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030004)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_UnderlyingValue([In, MarshalAs(UnmanagedType.BStr)] string Field);
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030003)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_OriginalValue([In, MarshalAs(UnmanagedType.BStr)] string Field);
        /// <summary>
        /// This returns a plain bool, so a caller can test a field for null without unpacking the
        /// VARIANT that the value getters return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x68030002)]
        bool get_ValueIsNull([In, MarshalAs(UnmanagedType.BStr)] string Field);
        /// <summary>
        /// ResyncAll is true unless the caller passes false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060011)]
        void Resync([In] bool ResyncAll = true);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060012)]
        bool Delete();
        /// <summary>
        /// Value is marshaled as a VARIANT, so the same call serves fields of any type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060013)]
        void Find([In, MarshalAs(UnmanagedType.BStr)] string Field, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060014)]
        void MoveFirst();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060015)]
        void MoveLast();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060016)]
        void MovePrevious();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060017)]
        void MoveNext();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60060018)]
        void Refresh();
    }
}
