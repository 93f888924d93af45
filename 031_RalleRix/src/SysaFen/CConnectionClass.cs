/*
 * Declares the creatable COM class behind the SysaFen connection interfaces. Every member is
 * extern, so each call on an instance goes to the COM object created for it. The class implements
 * _CConnection and CConnection for calls and __CConnection_Event for events, which lets managed
 * handlers attach to the ExecuteError and RequestCurrentUserName events raised through the
 * __CConnection source interface. Its members open and close the connection, run command text,
 * open recordsets and schemas, bracket transactions and format dates, and three get-only
 * properties report the connection string, DBMS and connected state. The SydeTor interfaces pass
 * and return instances of the CConnection interface this class implements.
 */
#pragma warning disable 1591

namespace SysaFen
{
    /// <summary>
    /// Because of ComImport and this GUID, new CConnectionClass() creates the COM object registered
    /// under that CLSID, and it throws a COMException when the class is not registered.
    /// ClassInterfaceType.None adds no generated class interface, so only the listed interfaces are
    /// exposed.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("SysaFen.__CConnection\0")]
    [System.Runtime.InteropServices.GuidAttribute("E6885A92-4B65-41E2-888C-9DE8BD2D88C9")]
    public class CConnectionClass : SysaFen._CConnection, SysaFen.CConnection, SysaFen.__CConnection_Event
    {
        /// <summary>
        /// Has no DispId or MarshalAs attributes of its own; the string and the
        /// SysaFen.CommandTypeEnum are marshaled with COM interop defaults, which send a string as
        /// a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::SysaFen.CCommand BuildCommand(string CommandText, global::SysaFen.CommandTypeEnum CommandType);
        /// <summary>
        /// Get-only. The value is typed as the SysaFen.CErrors interface, which CErrorsClass
        /// implements with a Count, Add, Remove and an enumerator.
        /// </summary>
        public virtual extern global::SysaFen.CErrors Errors { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Takes a full connection string. UserID and Password default to empty and
        /// ConnectionTimeOut to 15, so OpenConnection(cs) sends cs, "", "" and 15.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool OpenConnection([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ConnectionString, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string UserID="", [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Password="", [System.Runtime.InteropServices.InAttribute()] int ConnectionTimeOut=15);

        /// <summary>
        /// Takes no arguments and returns a bool; a failing HRESULT surfaces as an exception rather
        /// than as false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool RefreshCache();

        /// <summary>
        /// FailValue, Parameters and the result all travel as VARIANTs (UnmanagedType.Struct).
        /// TimeOut carries a DefaultParameterValue of -1, and Parameters is optional with no
        /// declared default.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809368)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern object ExecuteScalar([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandText, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object FailValue, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(-1)] int TimeOut, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Parameters);

        /// <summary>
        /// Uses the same command text, -1 TimeOut default and optional Parameters as ExecuteScalar,
        /// but has no FailValue and returns an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809369)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int ExecuteCount([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandText, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(-1)] int TimeOut, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Parameters);

        /// <summary>
        /// RecordsAffected and Options are ref with In and Out, so the COM side can write back into
        /// both. Options and TimeOut default to -1 and Parameters is optional. Silent is the only
        /// parameter here with a C# default, and that default is false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809370)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Execute([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandText, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OutAttribute()][System.Runtime.InteropServices.OptionalAttribute()] ref int RecordsAffected, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OutAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(-1)] ref int Options, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(-1)] int TimeOut, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Parameters, [System.Runtime.InteropServices.InAttribute()] bool Silent=false);

        /// <summary>
        /// OpenMode is required and typed by EvmeVio.OpenModeEnum. OpenOptions defaults to
        /// EvmeVio.OpenOptionsEnum.ooDefault, Parameters is optional, and CommandTimeout defaults
        /// to -1, the same value as the TimeOut default of the execute members. The result is a
        /// CRecordset interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809376)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern SysaFen.CRecordset OpenRS([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CommandText, [System.Runtime.InteropServices.InAttribute()] EvmeVio.OpenModeEnum OpenMode, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.DefaultParameterValueAttribute(EvmeVio.OpenOptionsEnum.ooDefault)] EvmeVio.OpenOptionsEnum OpenOptions, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OptionalAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Parameters, [System.Runtime.InteropServices.InAttribute()] int CommandTimeout=-1);

        /// <summary>
        /// Takes no arguments; CloseConnectionEx is the variant that takes a DisconnectOnly flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809377)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void CloseConnection();

        /// <summary>
        /// DisconnectOnly defaults to true, so CloseConnectionEx() with no argument passes true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809378)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void CloseConnectionEx([System.Runtime.InteropServices.InAttribute()] bool DisconnectOnly=true);

        /// <summary>
        /// WaitTrans defaults to true. BeginTrans, CommitTrans and RollbackTrans sit at consecutive
        /// DispIds 1610809379 to 1610809381 and none returns a value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809379)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void BeginTrans([System.Runtime.InteropServices.InAttribute()] bool WaitTrans=true);

        [System.Runtime.InteropServices.DispIdAttribute(1610809380)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void CommitTrans();

        [System.Runtime.InteropServices.DispIdAttribute(1610809381)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void RollbackTrans();

        /// <summary>
        /// Restrictions is a ref SAFEARRAY of VARIANTs marshaled in both directions, so the caller
        /// must pass an object[] variable, and after the call that variable can hold an array
        /// written back by the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809382)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern SysaFen.CRecordset OpenSchema([System.Runtime.InteropServices.InAttribute()] SysaFen.SchemaEnum Schema, [System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.OutAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_VARIANT)] ref object[] Restrictions);

        /// <summary>
        /// DateValue travels as a VARIANT and UseTime defaults to false, so FormatSQLDate(d) passes
        /// false. The result is a BSTR converted to a string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809383)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern string FormatSQLDate([System.Runtime.InteropServices.InAttribute()][System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object DateValue, [System.Runtime.InteropServices.InAttribute()] bool UseTime=false);

        /// <summary>
        /// Takes no arguments and returns nothing, so it reports failure only through a COM
        /// exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809386)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void SyncViewMetaData();
        /// <summary>
        /// Adding or removing a handler goes through the __CConnection_Event interface, which
        /// interop ties to the __CConnection source interface named in ComSourceInterfaces. That is
        /// how the COM object's events reach managed delegates, both for this event and for
        /// RequestCurrentUserName.
        /// </summary>
        public virtual extern event __CConnection_ExecuteErrorEventHandler ExecuteError;
        public virtual extern event __CConnection_RequestCurrentUserNameEventHandler RequestCurrentUserName;
        /// <summary>
        /// ConnectionString, DBMS and Connected are get-only, so these properties report state and
        /// cannot change it.
        /// </summary>
        public virtual extern string ConnectionString { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern DBMSEnum DBMS { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool Connected { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}

#pragma warning restore 1591
