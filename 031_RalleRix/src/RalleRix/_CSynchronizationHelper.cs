/*
 * Declares a COM interface through which managed code calls an object outside this assembly,
 * passing ISection, IMember, CConnection, CRecordset and IProgress interface pointers in and
 * getting strings, booleans, integers, enum codes, recordsets, VBA collections and variants back.
 * Each argument is converted according to its MarshalAs attribute: strings as BSTRs, booleans as
 * VARIANT_BOOL, decimals as CURRENCY and objects as interface pointers. Early-bound calls go
 * through vtable slots in declaration order, and late-bound calls go through IDispatch by DISPID.
 * Two getter/setter pairs each share one DISPID and so form properties on the COM object. Many
 * methods take an optional connection that C# callers may leave out.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace RalleRix
{


    /// <summary>
    /// The runtime casts a COM object to this type by calling QueryInterface with the GUID below,
    /// so changing the GUID makes every cast fail with InvalidCastException. With no InterfaceType
    /// attribute the interface is treated as dual, so early-bound calls use vtable slots that
    /// follow the order of the members declared here. Inserting, removing or reordering members
    /// shifts every later slot and calls the wrong method.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
	[global::System.Runtime.InteropServices.GuidAttribute("71CE6200-EED7-4B48-A72E-A4CAA0B458ED")]
	[global::System.Runtime.InteropServices.TypeLibTypeAttribute(((global::System.Int16)(4304)))]
    public interface _CSynchronizationHelper
{
        
        /// <summary>
        /// This is the getter half of a COM property and shares its DISPID with the setter below.
        /// Late-bound callers choose get or put through the invoke flags, not through the DISPID.
        /// The enum arrives as its underlying integer, so a value the enum does not name still
        /// casts through without error.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        SyncActivationStatusEnum get_SyncActivationResult();

        /// <summary>
        /// The value is passed by reference with both In and Out, so the marshaler copies the enum
        /// to the callee and then copies back whatever the callee leaves in it. Callers must pass a
        /// variable, and it may hold a different value after the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        void set_SyncActivationResult([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute()] ref SyncActivationStatusEnum p0);

        /// <summary>
        /// This second property pair uses a DISPID distinct from the first pair's. Its getter and
        /// setter take consecutive vtable slots, getter first, so their order matters as much as
        /// the order of the methods.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027076)]
        SyncTrackChangesStatusEnum get_SyncDBTrackChangesStatus();

        /// <summary>
        /// This setter uses the same by-reference convention as the other one, so the variable
        /// passed in may come back changed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1745027076)]
        void set_SyncDBTrackChangesStatus([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute()] ref SyncTrackChangesStatusEnum p0);

        /// <summary>
        /// Takes no arguments and returns a bool marshaled as a VARIANT_BOOL, where true crosses as
        /// -1 and false as 0. On the way back any nonzero value becomes true.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        bool IsSyncronizationEnabled();

        /// <summary>
        /// The name crosses as a BSTR, a length-prefixed COM string. The In attribute means nothing
        /// is copied back into the caller's string.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        bool IsSyncSystemTable([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);

        /// <summary>
        /// The returned BSTR is converted by the marshaler into a new managed string and then
        /// freed. The section goes across as an interface pointer, so the COM object works on the
        /// same ISection instance the caller holds.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetXMLDataReadQueryString([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);

        /// <summary>
        /// Follows the same pattern as the system-table check: one BSTR goes in and one
        /// VARIANT_BOOL comes out.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        bool IsSyncMemberByName([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);

        /// <summary>
        /// Unlike the name-based check above, this takes the section object itself and passes it
        /// through as an interface pointer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        bool IsSectionSyncable([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);

        /// <summary>
        /// Connection, Progress and Recordset are optional interface pointers. For a non-object
        /// parameter marked Optional with no default value, C# supplies default(T), so a caller who
        /// omits one of them passes null. ExcludeSyncColumns defaults to false at each call site,
        /// so callers must be recompiled to pick up a changed default. Recordset comes after
        /// Connection and Progress, so supplying it while skipping those two needs named arguments.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ComputeRowChecksum([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute()] int ID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::LormeVio.IProgress Progress, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CRecordset Recordset, [global::System.Runtime.InteropServices.InAttribute()] bool ExcludeSyncColumns = false);

        /// <summary>
        /// Has the same parameter list as ComputeRowChecksum minus Progress. Section, ID and
        /// Connection stay in the same positions, but Recordset moves up one place, so positional
        /// calls cannot be copied between the two methods unchanged.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCheckSumSQLString2([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute()] int ID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CRecordset Recordset, [global::System.Runtime.InteropServices.InAttribute()] bool ExcludeSyncColumns = false);

        /// <summary>
        /// MembersString is passed by reference as In/Out with a declared default of an empty
        /// string, so the callee can read it and also hand a new string back through the same
        /// variable. RcData comes before Connection here, the reverse of the checksum methods
        /// above, and both arrive as null when omitted.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetExSrcKeyValGuidQuery([global::System.Runtime.InteropServices.InAttribute()] int TableId, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string JoinAlias, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CRecordset RcData, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] ref string MembersString);

        /// <summary>
        /// Takes a 32-bit integer value together with its section and returns a BSTR. Connection is
        /// the only optional argument.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809364)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetExternalGuidFromId([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection ExternalSection, [global::System.Runtime.InteropServices.InAttribute()] int MemberValue, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Has the parameters of GetExSrcKeyValGuidQuery without JoinAlias and MembersString, so
        /// the fourth positional argument here is RcData. Passing a join alias string in that
        /// position does not compile, because a string does not convert to CRecordset.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809365)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetExSrcKeyValGuidFromId([global::System.Runtime.InteropServices.InAttribute()] int TableId, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CRecordset RcData, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Takes only the section; no connection is passed in.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809366)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetExternalFieldsListString([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);

        /// <summary>
        /// The GUID and the table name both cross as BSTRs, so the GUID is passed as text rather
        /// than as System.Guid. A caller holding a Guid must format it as a string first, and the
        /// text format expected is decided by the COM side. The result comes back as a 32-bit
        /// integer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809367)]
        int GetIdFromGuidByTableName([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string GUID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Reports its outcome only as a VARIANT_BOOL. Because PreserveSig is not set, a failing
        /// HRESULT from the COM object is thrown in the caller as a COMException or a mapped .NET
        /// exception instead of being returned, so callers may need to handle both the bool and an
        /// exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        bool FillAutomatedFieldsValues([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string SyncName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Its only argument is the optional connection, so calling it with no arguments is legal
        /// in C# and sends a null interface pointer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CalculateStructuralChecksum([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// A parameterless BSTR getter declared as a method rather than a property, so C# callers
        /// must write the parentheses. It has its own DISPID and vtable slot like any other method.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSiteIdentifier();

        /// <summary>
        /// Returns the same enum type as the first property getter, so the two results can be
        /// compared directly. Whether this call also updates that property is decided by the COM
        /// object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809371)]
        SyncActivationStatusEnum ActivateSynchronization([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string SyncName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// DataFilter is passed by reference as In/Out, so the filter text the caller passes may
        /// come back altered. The returned recordset is a runtime-callable wrapper, and its COM
        /// reference is held until the wrapper is collected or released with
        /// Marshal.ReleaseComObject, which matters to callers that need it freed at a known point.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809374)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        global::SysaFen.CRecordset GetRecordsUsingDirectSQL([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] ref string DataFilter, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// VersionFrom and VersionTo are marshaled as COM CURRENCY, a 64-bit integer scaled by
        /// 10,000. For example, 12.5 crosses as 125000, digits past the fourth decimal place are
        /// rounded away, and values beyond about plus or minus 922 trillion cannot be converted and
        /// throw. An omitted VersionTo is zero, because its DecimalConstant has scale 4 and all
        /// words zero, giving 0.0000. DataFilter is passed by value here, unlike in
        /// GetRecordsUsingDirectSQL, so any change the callee makes does not reach the caller.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809375)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        global::SysaFen.CRecordset GetEditedRecordsUsingTrackChanges([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Currency)] decimal VersionFrom, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Currency)] [global::System.Runtime.CompilerServices.DecimalConstantAttribute(((byte)(4)), ((byte)(0)), ((uint)(0)), ((uint)(0)), ((uint)(0)))] decimal VersionTo, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string DataFilter, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Uses the same version range and CURRENCY marshaling as the edited-records call but has
        /// no DataFilter. After VersionTo, the next positional argument is therefore the
        /// connection.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        global::SysaFen.CRecordset GetDeletedRecordsUsingTrackChanges([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Currency)] decimal VersionFrom, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Currency)] [global::System.Runtime.CompilerServices.DecimalConstantAttribute(((byte)(4)), ((byte)(0)), ((uint)(0)), ((uint)(0)), ((uint)(0)))] decimal VersionTo, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// ID is the only required argument; the progress and connection pointers are null when
        /// omitted. Failing HRESULTs throw in the caller, while outcomes the COM object returns
        /// normally come back in the enum, so callers need to check both.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809389)]
        SyncResultEnum ExecuteSyncExport([global::System.Runtime.InteropServices.InAttribute()] int ID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::LormeVio.IProgress Progress, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Turns an enum value into a BSTR. The enum crosses as its underlying integer, so a value
        /// outside the named members still reaches the COM side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809403)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetDatabaseSignatureResultText([global::System.Runtime.InteropServices.InAttribute()] SignatureCompareResult DatabaseSignatureResult);

        /// <summary>
        /// Has exactly the same parameter list as ExecuteSyncExport but a different DISPID and
        /// slot. Because the signatures match, mixing up the two names still compiles.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809404)]
        SyncResultEnum ExecuteSyncImport([global::System.Runtime.InteropServices.InAttribute()] int ID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::LormeVio.IProgress Progress, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// When omitted, Context defaults to an empty string and FromID to -1, and the C# compiler
        /// copies these values into each call site from the DefaultParameterValue attributes.
        /// Connection comes last, so a caller who wants to pass only a connection must name it or
        /// repeat both defaults.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809407)]
        bool SendEmailNotifications([global::System.Runtime.InteropServices.InAttribute()] int SyncRelationID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute("")] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Context, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(-1)] int FromID, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// The result is marshaled as a VARIANT, so the returned object can be any type a VARIANT
        /// holds. For example, VT_EMPTY comes back as null, a BSTR as a string and a 32-bit integer
        /// as an int, so callers should test the type before casting.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809411)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetNonMemberValue([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string NonMemberName, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// CheckInTombStoneTableAlso is false unless the caller passes true. The CSyncRecord
        /// argument goes across as an interface pointer, like the section types.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809412)]
        bool IsRecordExists([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] CSyncRecord SyncGroupingRecord, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.DefaultParameterValueAttribute(false)] bool CheckInTombStoneTableAlso, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Returns nothing, so a failing HRESULT, surfaced as an exception, is the only feedback.
        /// ResultCode is the only parameter with a C# default, 0. LogType, Description and Result
        /// are required, and the two strings cross as BSTRs.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809418)]
        void WriteSyncLogEntry([global::System.Runtime.InteropServices.InAttribute()] global::EvmeVio.LogManagerTypeEnum LogType, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Description, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Result, [global::System.Runtime.InteropServices.InAttribute()] int ResultCode = 0);

        /// <summary>
        /// This is the first of three methods that take a data object, a section and a member in
        /// turn, each reporting success as a VARIANT_BOOL. The fourth method in this group works on
        /// a string and returns a new string instead.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809420)]
        bool AddSyncCreatorToDataObject([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] CDataObject DataObject);

        /// <summary>
        /// Takes the section by interface pointer, so any change the COM object makes to it is
        /// visible to the caller through the same reference.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809421)]
        bool AddSyncCreatorToSection([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);

        /// <summary>
        /// Has the same shape as the section variant but takes a single IMember.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809422)]
        bool AddSyncCreatorToMember([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IMember Member);

        /// <summary>
        /// The parameter is In only and managed strings are immutable, so the caller's string stays
        /// as it was and the result must be read from the return value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809423)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string AddSyncCreatorToDataSourceString([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string DataSourceString);

        /// <summary>
        /// Returns a VBA.Collection wrapper. Like other VBA collections it is indexed from one, and
        /// its items come back as VARIANT-converted objects.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809424)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        global::VBA.Collection GetSyncLogExportResultCodes([global::System.Runtime.InteropServices.InAttribute()] bool Detailed);

        /// <summary>
        /// This is the import counterpart of the export method above, with the same Detailed flag;
        /// the two differ only in DISPID and slot.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809425)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        global::VBA.Collection GetSyncLogImportResultCodes([global::System.Runtime.InteropServices.InAttribute()] bool Detailed);

        /// <summary>
        /// SectionDescriptionMembers is an interface pointer passed by reference as In and Out. The
        /// caller passes a variable, which may start as null. After the call, the variable holds
        /// whatever IMembers the COM object left there, replacing the caller's reference.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809426)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCurrentTransactionDescription([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string RecordGuid, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref global::EvmeVio.IMembers SectionDescriptionMembers);

        /// <summary>
        /// Uses the same out-parameter arrangement as GetCurrentTransactionDescription. Here the
        /// record is given by Content text instead of a GUID string, and Section comes first
        /// instead of second.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809427)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetTransactionDescriptionByContent([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Content, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OutAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] ref global::EvmeVio.IMembers SectionDescriptionMembers);

        /// <summary>
        /// Delay defaults to sdrUndefined, so a call with no argument sends that member. The enum
        /// crosses as its integer value.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809429)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetSyncDataRetentionDelayString([global::System.Runtime.InteropServices.InAttribute()] SyncDataRetentionDelayEnum Delay = SyncDataRetentionDelayEnum.sdrUndefined);

        /// <summary>
        /// Has the same default as the string variant but returns a 32-bit integer.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809430)]
        int GetSyncDataRetentionDelayDays([global::System.Runtime.InteropServices.InAttribute()] SyncDataRetentionDelayEnum Delay = SyncDataRetentionDelayEnum.sdrUndefined);

        /// <summary>
        /// Takes and returns a 32-bit integer, with no connection or section involved in the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809431)]
        int GetSyncFilesMaximumSize([global::System.Runtime.InteropServices.InAttribute()] int TransactionsCount);

        /// <summary>
        /// Returns the same enum type as ActivateSynchronization and the first property, so one
        /// piece of code can handle all three results. Delay has no default here and must be
        /// passed.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809433)]
        SyncActivationStatusEnum ChangeSyncDataRetentionDelay([global::System.Runtime.InteropServices.InAttribute()] SyncDataRetentionDelayEnum Delay, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.OptionalAttribute(), global::System.Runtime.CompilerServices.IDispatchConstantAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::SysaFen.CConnection Connection);

        /// <summary>
        /// Takes the section object plus a member name as a BSTR, combining the inputs of
        /// IsSectionSyncable and IsSyncMemberByName in one call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809434)]
        bool IsMemberSyncable([global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.InAttribute(), global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberName);
    }
}
