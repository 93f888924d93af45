/*
 * Declares the dual COM interface of a database connection. It covers opening and closing,
 * commands that return a scalar, a count or nothing, and CRecordset results for a query or a
 * SchemaEnum schema kind. It also covers transactions, date formatting and read-only state. Every
 * call crosses into the COM object, which holds the connection, so ConnectionString, DBMS and
 * Connected are read back from it on each access.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace SysaFen
{
	/// <summary>
	/// For a ComImport interface the runtime calls members through vtable slots in declaration
	/// order. Inserting, removing or reordering any member, including the undecorated ones at the
	/// top and the properties at the bottom, shifts every later slot onto a different COM method.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[Guid("8ABA6CEF-0E24-430E-A3FB-CCEA8288BEE1")]
	public interface _CConnection
	{
		global::SysaFen.CCommand BuildCommand(string CommandText, global::SysaFen.CommandTypeEnum CommandType);
		global::SysaFen.CErrors Errors { get; }
		/// <summary>
		/// The compiler fills in omitted UserID, Password and ConnectionTimeOut at each call site,
		/// with 15 for the timeout.
		/// </summary>
		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool OpenConnection([In][MarshalAs(UnmanagedType.BStr)] string ConnectionString, [In][MarshalAs(UnmanagedType.BStr)] string UserID = "", [In][MarshalAs(UnmanagedType.BStr)] string Password = "", [In] int ConnectionTimeOut = 15);

		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool RefreshCache();

		/// <summary>
		/// FailValue and the result are both VARIANTs. TimeOut becomes -1 when omitted, and an
		/// omitted Parameters is passed as a missing-argument marker.
		/// </summary>
		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object ExecuteScalar([In][MarshalAs(UnmanagedType.BStr)] string CommandText, [In][MarshalAs(UnmanagedType.Struct)] object FailValue, [In][Optional][DefaultParameterValue(-1)] int TimeOut, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809369)]
		int ExecuteCount([In][MarshalAs(UnmanagedType.BStr)] string CommandText, [Optional][DefaultParameterValue(-1)][In] int TimeOut, [In][MarshalAs(UnmanagedType.Struct)][Optional] object Parameters);

		/// <summary>
		/// C# lets callers of a COM interface omit the optional ref arguments RecordsAffected and
		/// Options. The compiler then passes temporaries starting at 0 and -1, and any value
		/// written back into them is lost. Silent defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809370)]
		void Execute([In][MarshalAs(UnmanagedType.BStr)] string CommandText, [Out][In][Optional] ref int RecordsAffected, [In][Out][Optional][DefaultParameterValue(-1)] ref int Options, [Optional][DefaultParameterValue(-1)][In] int TimeOut, [In][MarshalAs(UnmanagedType.Struct)][Optional] object Parameters, [In] bool Silent = false);

		/// <summary>
		/// Unlike CRecordsetClass.OpenRS, which returns a bool, this is called on the connection
		/// and returns a CRecordset interface. OpenMode has no default value, so an omitted one
		/// arrives as the enum's zero value. CommandTimeout defaults to -1.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(1610809376)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		CRecordset OpenRS([In][MarshalAs(UnmanagedType.BStr)] string CommandText, [In][Optional] OpenModeEnum OpenMode, [Optional][DefaultParameterValue(OpenOptionsEnum.ooDefault)][In] OpenOptionsEnum OpenOptions, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters, [In] int CommandTimeout = -1);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809377)]
		void CloseConnection();

		[DispId(1610809378)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void CloseConnectionEx([In] bool DisconnectOnly = true);

		[DispId(1610809379)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void BeginTrans([In] bool WaitTrans = true);

		[DispId(1610809380)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void CommitTrans();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809381)]
		void RollbackTrans();

		/// <summary>
		/// Restrictions is marshaled as a SAFEARRAY of VARIANTs and passed by reference, so the
		/// caller's array variable may be replaced on return.
		/// </summary>
		[DispId(1610809382)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CRecordset OpenSchema([In] SchemaEnum Schema, [In][Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_VARIANT)] ref object[] Restrictions);

		/// <summary>
		/// DateValue is taken as a VARIANT, and the formatted text comes back as a BSTR. UseTime
		/// defaults to false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809383)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatSQLDate([In][MarshalAs(UnmanagedType.Struct)] object DateValue, [In] bool UseTime = false);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809386)]
		void SyncViewMetaData();
		/// <summary>
		/// These properties have no setters here, and each get is a call into the COM object.
		/// </summary>
		string ConnectionString { [return: MarshalAs(UnmanagedType.BStr)] get; }
		DBMSEnum DBMS { get; }
		bool Connected { get; }
	}

}
