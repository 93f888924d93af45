/*
 * Declares managed wrappers for three COM classes: a database object, a cleaner and a signature,
 * so managed code can create them with new and call them directly. None of the members has a C#
 * body; the runtime forwards each extern call to the underlying COM object, and each DispId ties a
 * member to the dispatch identifier the COM type publishes. Many database calls take an optional
 * SysaFen.CConnection, and the parameter and counter calls default to the tables DynaParams and
 * DynaCounters. The database wrapper raises COM events through the source interface it names and
 * shares the Execute and OnSynchronize entry points with the cleaner.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix {
	/// <summary>
	/// ComImport together with the Guid makes new CDatabaseClass() create the COM object registered
	/// under that class identifier, so changing the Guid breaks creation. ComSourceInterfaces names
	/// the event source interface behind the events declared further down; the trailing \0 ends the
	/// null-separated list of interface names.
	/// </summary>
	[ComImport]
	[Guid("E84DF942-F1E2-458A-9A2F-076A9163D6A7")]
	[TypeLibType(2)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("RalleRix.__CDatabase\0")]
	public class CDatabaseClass : CDatabase, _CDatabase, __CDatabase_Event, LormeVio._ISyncAction {
		/// <summary>
		/// Every DispId in this class must equal the identifier the COM side publishes for that
		/// member; a mismatch sends late-bound calls to another member or makes them fail. Here
		/// Connection is optional and carries IDispatchConstant, unlike TableExists and
		/// FieldExists.
		/// </summary>
		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetConnectionWatchInterval([In][MarshalAs(UnmanagedType.Interface)][Optional][IDispatchConstant] SysaFen.CConnection Connection);

		[DispId(1610809369)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ResetTableExistCache();

		[DispId(1610809372)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool TableExists([In][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Optional][MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

		[DispId(1610809373)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool FieldExists([In][MarshalAs(UnmanagedType.BStr)] string TableName, [In][MarshalAs(UnmanagedType.BStr)] string FieldName, [In][Optional][MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

		/// <summary>
		/// Omitted arguments fall back to the DynaCounters table, AutoIncrement true and
		/// cmCurrentCounterValue. RetryCount declares no default, so C# passes 0. Success and
		/// Connection are by reference, so the call can write back into the caller's variables,
		/// including replacing the connection object.
		/// </summary>
		[DispId(1610809374)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetCounter([In][MarshalAs(UnmanagedType.BStr)] string CounterName, [In][Optional][DefaultParameterValue("DynaCounters")][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Optional][DefaultParameterValue(true)] bool AutoIncrement, [In][Optional][DefaultParameterValue(CounterModeEnum.cmCurrentCounterValue)] CounterModeEnum CounterMode, [In][Out][Optional] ref bool Success, [In][Optional] int RetryCount, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);

		/// <summary>
		/// CounterName and TableName are by reference and may be rewritten by the call. Value
		/// crosses as a string although GetCounter returns an int. Pass the same TableName as to
		/// GetCounter, since both reach DynaCounters only when omitted.
		/// </summary>
		[DispId(1610809375)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool SetCounter([In][Out][MarshalAs(UnmanagedType.BStr)] ref string CounterName, [In][MarshalAs(UnmanagedType.BStr)] string Value, [In][Out][Optional][DefaultParameterValue("DynaCounters")][MarshalAs(UnmanagedType.BStr)] ref string TableName, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref SysaFen.CConnection Connection);

		/// <summary>
		/// ParamExists, GetParam, SetParam, RemoveParam and ShowParams all default to DynaParams,
		/// so giving an explicit table to one call but not the others points them at different
		/// tables.
		/// </summary>
		[DispId(1610809376)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool ParamExists([In][MarshalAs(UnmanagedType.BStr)] string ParamName, [In][Optional][DefaultParameterValue("DynaParams")][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection);

		[DispId(1610809377)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual DataObjectOpenMode GetDataObjectSearchMode([In][MarshalAs(UnmanagedType.BStr)] string DataObjectKey);

		[DispId(1610809378)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool SetDataObjectSearchMode([In][MarshalAs(UnmanagedType.BStr)] string DataObjectKey, [In] DataObjectOpenMode OpenMode);

		/// <summary>
		/// DefaultValue defaults to an empty string and TableName to DynaParams. UsedDefaultValue
		/// is by reference and can be set by the call. ReturnRawValue uses C# default syntax, which
		/// emits the same optional metadata as the attribute form on the other parameters.
		/// </summary>
		[DispId(1610809379)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetParam([In][MarshalAs(UnmanagedType.BStr)] string ParamName, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string DefaultValue, [In][Optional][DefaultParameterValue("DynaParams")][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Out][Optional] ref bool UsedDefaultValue, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection, [In] bool ReturnRawValue = false);

		/// <summary>
		/// Value is a string, matching the string GetParam returns. Reading back requires the same
		/// TableName.
		/// </summary>
		[DispId(1610809380)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool SetParam([In][MarshalAs(UnmanagedType.BStr)] string ParamName, [In][MarshalAs(UnmanagedType.BStr)] string Value, [In][Optional][DefaultParameterValue("DynaParams")][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection);

		[DispId(1610809381)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool RemoveParam([In][MarshalAs(UnmanagedType.BStr)] string ParamName, [In][Optional][DefaultParameterValue("DynaParams")][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection);

		/// <summary>
		/// Data defaults to an empty string when omitted.
		/// </summary>
		[DispId(1610809383)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool LogAuditEvent([In] DynaAuditEventEnum AuditEvent, [In][MarshalAs(UnmanagedType.BStr)] string Data = "");

		/// <summary>
		/// All three defaults are plain strings, a table name and two column names. Overriding only
		/// TableName keeps the ParamName and ParamValue column defaults.
		/// </summary>
		[DispId(1610809384)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool ShowParams([In][MarshalAs(UnmanagedType.BStr)] string TableName = "DynaParams", [In][MarshalAs(UnmanagedType.BStr)] string ParamName = "ParamName", [In][MarshalAs(UnmanagedType.BStr)] string ParamValue = "ParamValue");

		/// <summary>
		/// TimeOut defaults to 30 here, in OpenDatabase and in CreateDatabase.
		/// </summary>
		[DispId(1610809385)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool SelectDatabase([In] int TimeOut = 30, [In] bool ShowAsWelcome = true);

		/// <summary>
		/// Every argument can be omitted. CompanyOption and DBMS default to the integer -1 cast to
		/// their enums, so an omitted argument reaches the COM side as -1. NetworkProtocol and
		/// LoginInfo are by reference and may come back changed.
		/// </summary>
		[DispId(1610809386)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool OpenDatabase([In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Server, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Database, [In][Optional][MarshalAs(UnmanagedType.BStr)] string DBUserName, [In][Optional][MarshalAs(UnmanagedType.BStr)] string DBPassword, [In][Out][Optional][DefaultParameterValue(SydeTor.NetworkProtocolEnum.npeDefault)] ref SydeTor.NetworkProtocolEnum NetworkProtocol, [In][Optional][DefaultParameterValue(30)] int TimeOut, [In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string ConnectionString, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] ref CLoginInfo LoginInfo, [In] SelectCompanyOptionEnum CompanyOption = (SelectCompanyOptionEnum)(-1), [In] SysaFen.DBMSEnum DBMS = (SysaFen.DBMSEnum)(-1));

		[DispId(1610809387)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool OpenLastDatabase();

		[DispId(1610809390)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CloseDatabase();

		[DispId(1610809391)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CreateDatabase([In] int TimeOut = 30);

		/// <summary>
		/// The parameter name DBMnagement is part of the declared signature and matters only to
		/// callers that use named arguments.
		/// </summary>
		[DispId(1610809393)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetDBManagementInfo([In][MarshalAs(UnmanagedType.Interface)] SydeTor.CDBManagement DBMnagement);

		[DispId(1610809395)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetConnectionInfo();

		[DispId(1610809396)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetCurrentLogicalPath();

		/// <summary>
		/// Both parameters are optional. Progress is passed in by value here, unlike the
		/// by-reference Progress of Execute.
		/// </summary>
		[DispId(1610809398)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CompactDatabase([In][Optional][MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection, [In][Optional][MarshalAs(UnmanagedType.Interface)] LormeVio.IProgress Progress);

		[DispId(1610809399)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool BackupDatabase([In][MarshalAs(UnmanagedType.BStr)] string Filename = "");

		/// <summary>
		/// The five flags declare no default, so omitted flags reach the COM side as false.
		/// Filename defaults to an empty string.
		/// </summary>
		[DispId(1610809400)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool BackupDatabaseEx([In][Optional][DefaultParameterValue("")][MarshalAs(UnmanagedType.BStr)] string Filename, [In][Optional] bool blnIncludeDb, [In][Optional] bool blnIncludeAttach, [In][Optional] bool blnIncludeOthers, [In][Optional] bool blnForceDisconnection, [In][Optional] bool blnIsAutoTask);

		[DispId(1610809402)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool RestoreDatabase([In][Optional][MarshalAs(UnmanagedType.BStr)] string Filename);

		/// <summary>
		/// NewConnectionString is by reference, so the caller's variable can receive a connection
		/// string from the call.
		/// </summary>
		[DispId(1610809403)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool RestoreDatabaseEx([In][MarshalAs(UnmanagedType.BStr)] string Filename, [In][Out][MarshalAs(UnmanagedType.BStr)] ref string NewConnectionString, [In][Optional][MarshalAs(UnmanagedType.BStr)] string Caption);

		[DispId(1610809404)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool RepairDB([In][Optional][MarshalAs(UnmanagedType.BStr)] string ConnectionString);

		/// <summary>
		/// ExclusionList is marshaled as a SAFEARRAY of BSTR and passed by reference, so the
		/// caller's array may be replaced.
		/// </summary>
		[DispId(1610809406)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CopyDatabase([In][MarshalAs(UnmanagedType.BStr)] string SourceConnectionString, [In][MarshalAs(UnmanagedType.BStr)] string TargetConnectionString, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)] ref string[] ExclusionList);

		[DispId(1610809410)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsDatabaseWritable([In] bool CheckFullAccess = false, [In] bool ShowMessage = true);

		/// <summary>
		/// Optional Connection with IDispatchConstant, the same pattern as
		/// GetConnectionWatchInterval.
		/// </summary>
		[DispId(1610809411)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual int GetSessionCount([In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] SysaFen.CConnection Connection);

		/// <summary>
		/// Takes an MSXML2 document interface rather than a connection string.
		/// </summary>
		[DispId(1610809412)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool AutoConnect([In][MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 xmlDocument);

		[DispId(1610809420)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsDatabaseUpToDate([In] int SystemDBVersion, [In] int SystemObjectsVersion);

		[DispId(1610809427)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool UserIsDatabaseAdmin();

		/// <summary>
		/// FrameworkTables is a by-reference VBA.Collection, so the call can hand a collection back
		/// through the caller's variable.
		/// </summary>
		[DispId(1610809428)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsFrameworkTable([In][MarshalAs(UnmanagedType.BStr)] string TableName, [In][Out][Optional][MarshalAs(UnmanagedType.Interface)] ref VBA.Collection FrameworkTables);

		/// <summary>
		/// ReturnValue is marshaled as a VARIANT, so any value that converts to a VARIANT can be
		/// passed. The result is returned as a string.
		/// </summary>
		[DispId(1610809429)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string BuildReplaceNullClause([In][MarshalAs(UnmanagedType.BStr)] string FieldName, [In][MarshalAs(UnmanagedType.Struct)] object ReturnValue);

		/// <summary>
		/// Value and ReturnValue both cross as VARIANTs, and the clause comes back as a string.
		/// </summary>
		[DispId(1610809430)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string BuildReplaceValueClause([In][MarshalAs(UnmanagedType.BStr)] string FieldName, [In][MarshalAs(UnmanagedType.Struct)] object Value, [In][MarshalAs(UnmanagedType.Struct)] object ReturnValue);

		/// <summary>
		/// Unlike most connection-taking calls here, Connection is not optional.
		/// </summary>
		[DispId(1610809431)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsSQLServerExpressEdition([In][MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

		/// <summary>
		/// This member carries no DispId and comes from LormeVio._ISyncAction; the Progress
		/// reference is passed in and out, so the callee may replace the caller's progress object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool Execute([In][Out][MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
        /// <summary>
        /// These extern events have no managed bodies. Adding or removing a handler goes through
        /// the __CDatabase_Event interface this class implements, which is backed by the source
        /// interface named on the class.
        /// </summary>
        public virtual extern event __CDatabase_BeforeConnectionClosedEventHandler BeforeConnectionClosed;
        public virtual extern event __CDatabase_ConnectionOpenedEventHandler ConnectionOpened;
        public virtual extern event __CDatabase_ConnectionClosedEventHandler ConnectionClosed;
        public virtual extern event __CDatabase_AfterConnectionClosedEventHandler AfterConnectionClosed;
        public virtual extern event __CDatabase_ConnectingEventHandler Connecting;
        public virtual extern event __CDatabase_ConnectionFailedEventHandler ConnectionFailed;
        public virtual extern event __CDatabase_DatabaseCreatedEventHandler DatabaseCreated;
        public virtual extern event __CDatabase_BeforeCreateDatabaseEventHandler BeforeCreateDatabase;
        public virtual extern event __CDatabase_BeforeOpenDatabaseEventHandler BeforeOpenDatabase;
        public virtual extern event __CDatabase_BeforeUpdateDatabaseEventHandler BeforeUpdateDatabase;
		/// <summary>
		/// The first four properties only have getters, so they can be read but not assigned from
		/// managed code.
		/// </summary>
		public extern virtual string DatabaseID { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public extern virtual string DatabaseName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public extern virtual SysaFen.CConnection Connection { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public extern virtual SysaFen.DBMSEnum DBMS { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// DotNetConnectionOpen is the one property here with a setter.
		/// </summary>
		public extern virtual bool DotNetConnectionOpen { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
	    /// <summary>
	    /// Like Execute, OnSynchronize carries no DispId. The cleaner class declares the same
	    /// method.
	    /// </summary>
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
	}
	/// <summary>
	/// Wrapper for the cleaner coclass; it exposes only the Execute entry point from
	/// LormeVio._ISyncAction.
	/// </summary>
	[ComImport]
	[Guid("5C96965B-9071-4F7F-B419-871602C6BBC4")]
	[TypeLibType(2)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CDatabaseCleanerClass : CDatabaseCleaner, _CDatabaseCleaner, LormeVio._ISyncAction {
		/// <summary>
		/// Progress is by reference here as well, so after the call the caller's variable may refer
		/// to another progress object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool Execute([In][Out][MarshalAs(UnmanagedType.Interface)] ref LormeVio.IProgress Progress);
	    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern void OnSynchronize(bool showQuestion);
	}
	/// <summary>
	/// Wrapper for the signature coclass. Compare takes another CDatabaseSignature, and the
	/// signature can be written to and read from XML through LormeVio._IXMLSerializable.
	/// </summary>
	[ComImport]
	[Guid("F1629129-2AD6-4F8A-8F99-9209AC9F3036")]
	[TypeLibType(2)]
	[ClassInterface(ClassInterfaceType.None)]
	public class CDatabaseSignatureClass : CDatabaseSignature, _CDatabaseSignature, LormeVio._IXMLSerializable {
		/// <summary>
		/// Connection is optional and carries IDispatchConstant.
		/// </summary>
		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool Initialize([In][Optional][IDispatchConstant][MarshalAs(UnmanagedType.Interface)] SysaFen.CConnection Connection);

		/// <summary>
		/// Takes the interface type CDatabaseSignature, not the wrapper class, so any object
		/// implementing that interface can be compared.
		/// </summary>
		[DispId(1610809366)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual SignatureCompareResult Compare([In][MarshalAs(UnmanagedType.Interface)] CDatabaseSignature DatabaseSignature);

		/// <summary>
		/// Element is passed by reference and an element is also returned, so the call can both
		/// update the caller's variable and hand back an element.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual MSXML2.IXMLDOMElement XMLSerialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);

		/// <summary>
		/// Element is by reference, so the caller's variable may be changed by the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void XMLDeserialize([In][Out][MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
	}
}
