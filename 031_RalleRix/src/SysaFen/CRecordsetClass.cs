/*
 * Exposes a COM recordset coclass to .NET. Every method is an extern stub whose body the runtime's
 * COM interop layer supplies, so each call goes straight to the COM object. Arguments are
 * marshaled as the attributes say: strings as BSTR, object as VARIANT, and CConnection, CConflicts
 * and ADODB.Stream as interface pointers. The methods cover opening a set (OpenRS with a
 * connection or OpenRSFromStream), navigation, single and batch edits, paging settings and
 * closing. All cursor, bookmark and cache state lives in the COM object, and nothing in this class
 * checks call order. Four events report fetch progress and field resets.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using EvmeVio;

namespace SysaFen
{
	/// <summary>
	/// ComImport makes new CRecordsetClass() activate the COM object whose CLSID is this Guid
	/// instead of running a constructor. ClassInterfaceType.None means no extra class interface is
	/// generated. ComSourceInterfaces names __CRecordset as the event source, and the trailing \0
	/// ends that list.
	/// </summary>
	[Guid("D5863A23-CE23-4889-9E59-C4C13FCD605C")]
	[ComSourceInterfaces("SysaFen.__CRecordset\0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class CRecordsetClass : _CRecordset, CRecordset, __CRecordset_Event
	{
		[DispId(1610809368)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Cancel();

		[DispId(1610809369)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void CancelUpdate();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809370)]
		public virtual extern void CancelBatch();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809372)]
		public virtual extern void AddNew();

		/// <summary>
		/// Connection is passed by reference as an interface pointer, so the COM side may leave a
		/// different connection object in the caller's variable. OpenOptions falls back to
		/// ooDefault when omitted. If the VARIANT Parameters is omitted, a missing-argument marker
		/// is passed.
		/// </summary>
		[DispId(1610809374)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern bool OpenRS([In][Out][MarshalAs(UnmanagedType.Interface)] ref CConnection Connection, [In][MarshalAs(UnmanagedType.BStr)] string CommandText, [In] OpenModeEnum OpenMode, [Optional][DefaultParameterValue(OpenOptionsEnum.ooDefault)][In] OpenOptionsEnum OpenOptions, [In][Optional][MarshalAs(UnmanagedType.Struct)] object Parameters);

		/// <summary>
		/// Takes an ADODB.Stream interface pointer in place of a connection and command text.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809375)]
		public virtual extern bool OpenRSFromStream([In][MarshalAs(UnmanagedType.Interface)] ADODB.Stream Stream);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809376)]
		public virtual extern void CloseRecordset();

		[DispId(1610809377)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Move([In] int Count);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809378)]
		public virtual extern void MoveNext();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809379)]
		public virtual extern void MovePrevious();

		/// <summary>
		/// MoveFirst and MoveLast return a bool from the COM object, while Move, MoveNext and
		/// MovePrevious return nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809380)]
		public virtual extern bool MoveFirst();

		[DispId(1610809381)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern bool MoveLast();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809382)]
		public virtual extern void Find([In][MarshalAs(UnmanagedType.BStr)] string Query);

		[DispId(1610809383)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Delete();

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809384)]
		public virtual extern void DeleteBatch();

		[DispId(1610809385)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Requery();

		/// <summary>
		/// The compiler bakes ResyncAll = true and dsResyncAllValues into each caller that omits
		/// them, so changing these defaults only affects code recompiled against this declaration.
		/// </summary>
		[DispId(1610809386)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Resync([In] bool ResyncAll = true, [In] DataSetResyncEnum ResyncValues = DataSetResyncEnum.dsResyncAllValues);

		/// <summary>
		/// get_Bookmark and set_Bookmark share one dispatch id and so form a single COM property,
		/// carried as a VARIANT in both directions.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[DispId(1745027084)]
		public virtual extern object get_Bookmark();

		/// <summary>
		/// p0 goes by reference, so callers must pass a variable, and the COM side may write a
		/// value back into it.
		/// </summary>
		[DispId(1745027084)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_Bookmark([In][Out][MarshalAs(UnmanagedType.Struct)] ref object p0);

		/// <summary>
		/// Field goes by reference as a BSTR, so the caller's string may be replaced on return.
		/// </summary>
		[DispId(1610809387)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Sort([In][Out][MarshalAs(UnmanagedType.BStr)] ref string Field);

		[DispId(1610809391)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void Update();

		/// <summary>
		/// Force is false unless the caller passes true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809392)]
		public virtual extern void UpdateBatch([In] bool Force = false);

		/// <summary>
		/// No C# property wraps the CacheSize, PageSize or AbsolutePage accessor pairs, so callers
		/// invoke get_ and set_ as plain methods. Each setter takes its value by reference, so a
		/// variable is needed even to set a constant.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[DispId(1745027081)]
		public virtual extern int get_CacheSize();

		[SpecialName]
		[DispId(1745027081)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_CacheSize([In][Out] ref int p0);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[DispId(1745027080)]
		public virtual extern int get_PageSize();

		[SpecialName]
		[DispId(1745027080)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_PageSize([In][Out] ref int p0);

		[DispId(1745027079)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern int get_AbsolutePage();

		[DispId(1745027079)]
		[SpecialName]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void set_AbsolutePage([In][Out] ref int p0);

		/// <summary>
		/// Rows becomes -1 when omitted, and Start and Fields are optional VARIANTs. All three go
		/// by reference so the COM side can write them back. The result is an object that callers
		/// must cast to the type they expect.
		/// </summary>
		[DispId(1745027076)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_GetRows([In][Out][Optional][DefaultParameterValue(-1)] ref int Rows, [In][Out][Optional][MarshalAs(UnmanagedType.Struct)] ref object Start, [In][Out][Optional][MarshalAs(UnmanagedType.Struct)] ref object Fields);

		[DispId(1610809393)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		public virtual extern void ReplaceNull();

		/// <summary>
		/// Conflicts is optional and by reference: a caller may omit it or pass a variable that the
		/// COM side can fill.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1610809394)]
		public virtual extern bool ResolveConflicts([In][Out][MarshalAs(UnmanagedType.Interface)][Optional] ref CConflicts Conflicts);
        /// <summary>
        /// extern events get their add and remove accessors from interop, which subscribes handlers
        /// to the __CRecordset source interface.
        /// </summary>
        public virtual extern event __CRecordset_InitialFetchCompleteEventHandler InitialFetchComplete;
        public virtual extern event __CRecordset_FetchProgressEventHandler FetchProgress;
        public virtual extern event __CRecordset_FetchCompleteEventHandler FetchComplete;
        public virtual extern event __CRecordset_FieldsResettedEventHandler FieldsResetted;
	}

}
