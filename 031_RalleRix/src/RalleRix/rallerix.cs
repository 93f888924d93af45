/*
 * Declares two COM interfaces through which managed code calls into an unmanaged database
 * component. _CDatabase opens, closes, creates, backs up, restores, repairs and copies databases,
 * and reads and writes named parameters and counters. _CDatabaseSignature initializes and compares
 * database signatures. Neither interface has a managed body: every declared method is marked
 * InternalCall, so the runtime forwards each call to the COM object behind the reference. Strings
 * cross as BSTRs, object arguments as VARIANTs, and interface arguments as COM interface pointers.
 * Many parameters are optional, so C# callers can pass only the leading arguments they need.
 */
namespace RalleRix {
    /// <summary>
    /// ComImport with a fixed Guid makes the runtime match this interface to the COM interface of
    /// that IID when a COM object is cast to it, so the Guid must not change. No InterfaceType
    /// attribute is given, so the interface is dual and calls bind through vtable slots in
    /// declaration order. Inserting, removing or reordering any member shifts every later slot and
    /// sends calls to the wrong native method. PreserveSig is not set, so a failing HRESULT from
    /// any method reaches managed callers as an exception rather than as a return value.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(((short)(4304)))]
    [System.Runtime.InteropServices.Guid("773D05E4-BA22-428A-A14F-9FC52F30B7DB")]
    public interface _CDatabase {
        /// <summary>
        /// Returns an int for the given connection, and Connection may be omitted. The DispId is
        /// the identifier that late-bound IDispatch clients use. It must match the component's type
        /// library no matter where the member sits in the vtable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809368)]
        int GetConnectionWatchInterval([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// Takes no arguments and returns nothing, so a caller has no result to check. A failure
        /// shows up only as the exception raised from the HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809369)]
        void ResetTableExistCache();
        /// <summary>
        /// TableName is required and marshaled as a BSTR, and Connection is optional. The bool
        /// return uses the COM interop default for booleans, VARIANT_BOOL, which the marshaler
        /// converts to a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        bool TableExists([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);
        /// <summary>
        /// Both names are required strings and are positional. Swapping TableName and FieldName
        /// still compiles, so named arguments are the surer way to call this.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809373)]
        bool FieldExists([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);
        /// <summary>
        /// Only CounterName is required. An omitted TableName becomes "DynaCounters", AutoIncrement
        /// becomes true and CounterMode becomes cmCurrentCounterValue. RetryCount has no
        /// DefaultParameterValue, so an omitted value arrives as 0. Success and Connection are
        /// In/Out ref parameters, so the callee may write back to them, and a caller's own
        /// connection variable can differ after the call. Because the interface is ComImport, C#
        /// lets callers leave these ref arguments out and supplies temporaries whose returned
        /// values are discarded.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809374)]
        int GetCounter([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string CounterName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaCounters")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue(true)] bool AutoIncrement, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue(CounterModeEnum.cmCurrentCounterValue)] CounterModeEnum CounterMode, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] ref bool Success, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] int RetryCount, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        /// <summary>
        /// Unlike GetCounter, CounterName and TableName are passed by ref with In/Out, so the
        /// caller supplies variables that the callee may overwrite. Value is a string here even
        /// though GetCounter returns an int, so callers convert numbers to text themselves. An
        /// omitted TableName becomes "DynaCounters".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809375)]
        bool SetCounter([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string CounterName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaCounters")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref SysaFen.CConnection Connection);
        /// <summary>
        /// An omitted TableName becomes "DynaParams". GetParam, SetParam, RemoveParam and
        /// ShowParams declare the same default, so calls that leave it out in any of them name the
        /// same table.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809376)]
        bool ParamExists([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaParams")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// Looks up a DataObjectOpenMode by a string key. SetDataObjectSearchMode takes the same
        /// kind of key together with a mode value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809377)]
        DataObjectOpenMode GetDataObjectSearchMode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataObjectKey);
        /// <summary>
        /// Returns a bool rather than void, so callers can check the result of storing the mode for
        /// DataObjectKey.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809378)]
        bool SetDataObjectSearchMode([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DataObjectKey, [System.Runtime.InteropServices.In()] DataObjectOpenMode OpenMode);
        /// <summary>
        /// Only ParamName is required. TableName defaults to "DynaParams". ReturnRawValue is
        /// optional through C# default syntax rather than the Optional attribute, and it sits last,
        /// so positional calls must fill every earlier argument before reaching it.
        /// UsedDefaultValue is an In/Out ref flag the callee can write, and callers may omit it.
        /// The BSTR result is converted to a managed string, and the marshaler frees the native
        /// copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809379)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetParam([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DefaultValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaParams")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] ref bool UsedDefaultValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection, [System.Runtime.InteropServices.In()] bool ReturnRawValue = false);
        /// <summary>
        /// ParamName and Value are both required and typed string, so any non-text value has to be
        /// converted by the caller before the call. An omitted TableName becomes "DynaParams".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809380)]
        bool SetParam([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaParams")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// Takes the same name, table and connection arguments as ParamExists, in the same order,
        /// and returns a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809381)]
        bool RemoveParam([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("DynaParams")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// AuditEvent is required and typed DynaAuditEventEnum. Data is optional through C# default
        /// syntax.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809383)]
        bool LogAuditEvent([System.Runtime.InteropServices.In()] DynaAuditEventEnum AuditEvent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data = "");
        /// <summary>
        /// All three strings have C# defaults, so ShowParams() with no arguments passes TableName
        /// "DynaParams", ParamName "ParamName" and ParamValue "ParamValue".
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809384)]
        bool ShowParams([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName = "DynaParams", [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamName = "ParamName", [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ParamValue = "ParamValue");
        /// <summary>
        /// With no arguments, TimeOut is 30 and ShowAsWelcome is true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809385)]
        bool SelectDatabase([System.Runtime.InteropServices.In()] int TimeOut = 30, [System.Runtime.InteropServices.In()] bool ShowAsWelcome = true);
        /// <summary>
        /// Every parameter is optional. Server and Database have declared defaults, while
        /// DBUserName and DBPassword have none. TimeOut defaults to 30, matching SelectDatabase and
        /// CreateDatabase. NetworkProtocol (default npeDefault) and LoginInfo are In/Out ref
        /// parameters the callee may overwrite. CompanyOption and DBMS default to the raw value -1
        /// cast to their enum types, not to a named member. Because there are ten positional
        /// parameters, named arguments avoid misplacing the many strings.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809386)]
        bool OpenDatabase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Server, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Database, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DBUserName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DBPassword, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue(SydeTor.NetworkProtocolEnum.npeDefault)] ref SydeTor.NetworkProtocolEnum NetworkProtocol, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue(30)] int TimeOut, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ConnectionString, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] ref CLoginInfo LoginInfo, [System.Runtime.InteropServices.In()] SelectCompanyOptionEnum CompanyOption = (SelectCompanyOptionEnum)(-1), [System.Runtime.InteropServices.In()] SysaFen.DBMSEnum DBMS = (SysaFen.DBMSEnum)(-1));
        /// <summary>
        /// Takes no arguments, so it relies on state held by the COM object rather than on caller
        /// input, and it reports the outcome as a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809387)]
        bool OpenLastDatabase();
        /// <summary>
        /// Returns a bool and takes nothing. Per the Connection property's contract, Connection
        /// should be read as null once no database is open.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809390)]
        bool CloseDatabase();
        /// <summary>
        /// TimeOut is the only input and defaults to 30, the same default SelectDatabase and
        /// OpenDatabase use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809391)]
        bool CreateDatabase([System.Runtime.InteropServices.In()] int TimeOut = 30);
        /// <summary>
        /// Returns nothing and passes a SydeTor.CDBManagement interface pointer. The parameter is
        /// spelled DBMnagement, and a named argument has to use exactly that spelling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809393)]
        void SetDBManagementInfo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SydeTor.CDBManagement DBMnagement);
        /// <summary>
        /// Returns a BSTR that the marshaler turns into a managed string and then frees.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809395)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetConnectionInfo();
        /// <summary>
        /// Like GetConnectionInfo, takes no arguments and returns a BSTR converted to a managed
        /// string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809396)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCurrentLogicalPath();
        /// <summary>
        /// Both Connection and Progress are optional. Progress is a LormeVio.IProgress interface
        /// pointer, so a caller may pass any object implementing that interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809398)]
        bool CompactDatabase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] LormeVio.IProgress Progress);
        /// <summary>
        /// Filename is optional through C# default syntax.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809399)]
        bool BackupDatabase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename = "");
        /// <summary>
        /// The five bool flags have no DefaultParameterValue, so any flag left out arrives as
        /// false. They are all bool and positional, so named arguments keep them from being swapped
        /// unnoticed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809400)]
        bool BackupDatabaseEx([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] bool blnIncludeDb, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] bool blnIncludeAttach, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] bool blnIncludeOthers, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] bool blnForceDisconnection, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] bool blnIsAutoTask);
        /// <summary>
        /// Filename is optional and has no declared default.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809402)]
        bool RestoreDatabase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename);
        /// <summary>
        /// Unlike RestoreDatabase, Filename is required here. NewConnectionString is an In/Out ref
        /// string, so the caller must pass a variable, which the callee may overwrite. Caption is
        /// optional.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809403)]
        bool RestoreDatabaseEx([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Filename, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string NewConnectionString, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Caption);
        /// <summary>
        /// Takes a connection string rather than a SysaFen.CConnection, and the string is optional.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809404)]
        bool RepairDB([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ConnectionString);
        /// <summary>
        /// Both connection strings are required and positional, so swapping them compiles.
        /// ExclusionList is passed by ref as a SAFEARRAY of BSTRs, and the callee may hand back a
        /// different array in the caller's variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809406)]
        bool CopyDatabase([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceConnectionString, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TargetConnectionString, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType = System.Runtime.InteropServices.VarEnum.VT_BSTR)] ref string[] ExclusionList);
        /// <summary>
        /// With no arguments, CheckFullAccess is false and ShowMessage is true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809410)]
        bool IsDatabaseWritable([System.Runtime.InteropServices.In()] bool CheckFullAccess = false, [System.Runtime.InteropServices.In()] bool ShowMessage = true);
        /// <summary>
        /// Returns an int. Connection is optional, as in GetConnectionWatchInterval.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809411)]
        int GetSessionCount([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// Takes an MSXML2.IXMLDOMDocument2 COM interface, so callers must pass an MSXML DOM
        /// document, not a System.Xml document.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809412)]
        bool AutoConnect([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 xmlDocument);
        /// <summary>
        /// Both version numbers are required ints and positional, so swapping them compiles.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809420)]
        bool IsDatabaseUpToDate([System.Runtime.InteropServices.In()] int SystemDBVersion, [System.Runtime.InteropServices.In()] int SystemObjectsVersion);
        /// <summary>
        /// Takes no arguments and answers from the COM object's own state as a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809427)]
        bool UserIsDatabaseAdmin();
        /// <summary>
        /// FrameworkTables is an optional In/Out ref VBA.Collection the callee may replace, and
        /// callers who omit it get no collection back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809428)]
        bool IsFrameworkTable([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string TableName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBA.Collection FrameworkTables);
        /// <summary>
        /// ReturnValue is typed object and marshaled as a VARIANT, so only values convertible to a
        /// VARIANT can be passed. The clause comes back as a managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809429)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string BuildReplaceNullClause([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReturnValue);
        /// <summary>
        /// Value and ReturnValue are both marshaled as VARIANTs, so each must be convertible to
        /// one. FieldName is a BSTR, as in BuildReplaceNullClause.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809430)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string BuildReplaceValueClause([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReturnValue);
        /// <summary>
        /// Unlike most methods here, Connection is required: it has no Optional attribute, so
        /// callers must pass it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809431)]
        bool IsSQLServerExpressEdition([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] SysaFen.CConnection Connection);
        /// <summary>
        /// Get-only through this interface. The BSTR is converted to a managed string.
        /// </summary>
        string DatabaseID { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// Get-only, with the same BSTR-to-string conversion as DatabaseID.
        /// </summary>
        string DatabaseName { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        /// <summary>
        /// The open connection; null while no database is open.
        /// </summary>
        SysaFen.CConnection Connection { [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        /// <summary>
        /// Get-only and of the same SysaFen.DBMSEnum type as OpenDatabase's DBMS parameter.
        /// </summary>
        SysaFen.DBMSEnum DBMS { get; }
        /// <summary>
        /// The only property in _CDatabase with a setter. The other four are read-only through this
        /// interface.
        /// </summary>
        bool DotNetConnectionOpen { get; set; }
    }
    /// <summary>
    /// A separate COM interface with its own IID. The same rule about keeping members in
    /// declaration order applies to its two methods.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(((short)(4304)))]
    [System.Runtime.InteropServices.Guid("4665D504-9385-471F-93F3-0EB4951B919E")]
    public interface _CDatabaseSignature {
        /// <summary>
        /// Connection is optional, as in the _CDatabase methods. The bool result is converted from
        /// VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809362)]
        bool Initialize([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.CompilerServices.IDispatchConstant()] SysaFen.CConnection Connection);
        /// <summary>
        /// Takes a CDatabaseSignature rather than the _CDatabaseSignature interface, and returns a
        /// SignatureCompareResult enum value rather than a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809366)]
        SignatureCompareResult Compare([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] CDatabaseSignature DatabaseSignature);
    }
}
