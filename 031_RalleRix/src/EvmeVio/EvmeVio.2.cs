/*
 * Declares COM-imported interfaces through which .NET code calls a native component for indexes,
 * permissions, members, SQL expressions, section event handlers, sections and member-refresh
 * lists. Each interface is bound by its Guid to an existing COM interface, and the runtime
 * supplies the implementation, so nothing here holds state or logic. A section exposes its
 * Members, Permissions, Indexes and Details. Each member points back to its Section and can open a
 * SubSection, so callers can walk a tree of sections. Collections take VARIANT indexes and marshal
 * IEnumVARIANT as IEnumerator, so foreach works over them.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace EvmeVio
{
	/// <summary>
	/// ComImport with a Guid makes the runtime build calls through the native interface with that
	/// IID, and TypeLibType carries TypeLibTypeFlags bits. Declaration order maps to vtable slots,
	/// so reordering or inserting members shifts which native method a call reaches.
	/// </summary>
	[ComImport]
	[Guid("F1282603-8781-48EF-9CB8-6867C9FE0A87")]
	[TypeLibType(4304)]
	public interface _IIndex
	{
		/// <summary>
		/// GetClone returns a separate IIndex object obtained from the native side through the
		/// interface pointer marshaling.
		/// </summary>
		[DispId(0x60020008)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		IIndex GetClone();
		/// <summary>
		/// FieldName crosses as a BSTR, and the result reports whether that field is present in the
		/// index's field set.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020009)]
		bool IndexedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6002000A)]
		bool IncludedFieldExists([In][MarshalAs(UnmanagedType.BStr)] string FieldName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6002000B)]
		void RecoverIndexedFieldsFromFieldsString();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x6002000C)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetFieldsString();
	    /// <summary>
	    /// These members carry no DispId or MarshalAs, so they use default marshaling and take the
	    /// vtable slots after the attributed methods above.
	    /// </summary>
	    string Fields { get; }
	    bool Unique { get; }
	}

	[Guid("009D9DBC-D87A-4D81-B5F2-D1AEF9AFD0B2")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IPermission
	{
		/// <summary>
		/// The only member, so any permission object is copied through this one slot.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60020003)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		IPermission GetClone();
	}

	/// <summary>
	/// Deriving from IEnumerable while redeclaring GetEnumerator with new lets the COM enumerator
	/// replace the managed one for foreach.
	/// </summary>
	[Guid("5AE50056-1DE4-4336-AC6D-75E480269BC4")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IMembers : IEnumerable
	{
		/// <summary>
		/// SpecialName marks this as a property getter accessor for an indexed property keyed by
		/// source field.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030002)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[SpecialName]
		IMember get_MemberFromSourceField([MarshalAs(UnmanagedType.BStr), In] string SourceField);
		/// <summary>
		/// DispId -4 is DISPID_NEWENUM and TypeLibFunc 64 hides it. The custom marshaler wraps the
		/// native IEnumVARIANT in an IEnumerator.
		/// </summary>
		[TypeLibFunc(64)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020004)]
		void Add([In][MarshalAs(UnmanagedType.Interface)] IMember Member);
		/// <summary>
		/// Index marshals as a VARIANT, so the caller may pass either a position or a name, as the
		/// indexer's summary notes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020005)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
		[DispId(0x60020006)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Clear();
		/// <summary>
		/// SortKey is passed by value, and the native collection reorders in place.
		/// </summary>
		[DispId(0x60020007)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Sort([In] MembersSortKey SortKey);
		/// <summary>
		/// Index is a VARIANT: the member's position or its name.
		/// </summary>
		[DispId(0)]
		IMember this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [return: MarshalAs(UnmanagedType.Interface)] get; }
	    /// <summary>
	    /// The member collection links back to its owning section, closing the section-to-members
	    /// loop.
	    /// </summary>
	    global::EvmeVio.ISection Section { get; }
	    global::EvmeVio.IMember MemberFromSourceField(string SourceField);
	}

	/// <summary>
	/// A member's properties are mostly read-only. Only Required, HasDefault and DefaultValue
	/// expose setters.
	/// </summary>
	[Guid("9D8824A9-76F3-4D57-97B0-DEC7D4696DA3")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IMember
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60020024)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		IMember GetClone();
		/// <summary>
		/// CopyMember differs from GetClone: it writes SourceMember's data into this existing
		/// member instead of returning a new one.
		/// </summary>
		[DispId(0x60020025)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void CopyMember([MarshalAs(UnmanagedType.Interface), In] IMember SourceMember);
		[DispId(0x60020026)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool IsCustomized();
		/// <summary>
		/// Optional with DefaultParameterValue(false) lets callers omit CurrentOnly, and false is
		/// then sent.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020027)]
		void Refresh([In, Optional, DefaultParameterValue(false)] bool CurrentOnly);
		string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
		DataTypeEnum DataType { get; }
		MemberTypeEnum MemberType { get; }
		IValue Value { [return: MarshalAs(UnmanagedType.Interface)] get; }
		string SourceField { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string DataSource { [return: MarshalAs(UnmanagedType.BStr)] get; }
		bool AllowView { get; }
		/// <summary>
		/// AutoLoad defaults to true here, unlike ISection.SubSection whose Open defaults to false.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ISection SubSection([In, Optional, DefaultParameterValue(true)] bool AutoLoad);
		string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
		string FullName { [return: MarshalAs(UnmanagedType.BStr)] get; }
		ISection Section { [return: MarshalAs(UnmanagedType.Interface)] get; }
		bool Required { get; set; }
		bool Hidden { get; }
		bool IsRTF { get; }
		int MaxLen { get; }
		string OutputFormat { [return: MarshalAs(UnmanagedType.BStr)] get; }
	    bool AllowEdit { get; }
	    bool HasDefault { get; set; }
	    /// <summary>
	    /// DefaultValue is a bare object, so it crosses as a VARIANT under default marshaling.
	    /// </summary>
	    object DefaultValue { get; set; }
	}

	[Guid("224FCC5D-1DB3-44F0-8210-CAA08EE69073")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _ISQLExpression
	{
		/// <summary>
		/// Section and Properties are optional IDispatch parameters, and IDispatchConstant supplies
		/// the value the runtime passes when they are omitted. InvalidParse is in/out by ref, so
		/// the callee can set it for the caller to read after the returned BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020000)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string ParseSQLExpression([In, MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional] ISection Section, [Out][In][Optional][DefaultParameterValue(false)] ref bool InvalidParse, [In][IDispatchConstant][MarshalAs(UnmanagedType.Interface), Optional] LormeVio.CProperties Properties);
	}

	/// <summary>
	/// Attach and InitializeData both take the ISection they act on.
	/// </summary>
	[ComImport]
	[Guid("E36DE28A-2452-4D13-93DF-EFF188562A75")]
	[TypeLibType(4304)]
	public interface _ISectionEventHandler
	{
		[DispId(0x60020001)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Attach([MarshalAs(UnmanagedType.Interface), In] ISection Section);
		[DispId(0x60020002)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void InitializeData([MarshalAs(UnmanagedType.Interface), In] ISection Section);
	}

	/// <summary>
	/// The section is the hub, reaching its data set, member, permission and index collections, its
	/// Details sections and its Parent.
	/// </summary>
	[Guid("4CCF2FDA-29BC-49C7-90AA-B578BA1809C1")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _ISection
	{
		[DispId(0x60020014)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool IsCustomized();
		string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
		SectionArea Area { get; }
		IDataSet DataSet { [return: MarshalAs(UnmanagedType.Interface)] get; }
		IMembers Members { [return: MarshalAs(UnmanagedType.Interface)] get; }
		IPermissions Permissions { [return: MarshalAs(UnmanagedType.Interface)] get; }
		string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
		IMember RelationMember { [return: MarshalAs(UnmanagedType.Interface)] get; }
	    global::EvmeVio.ISections Details { get; }
	    global::EvmeVio.IIndexes Indexes { get; }
	    global::EvmeVio.ISection Parent { get; }
	    /// <summary>
	    /// Open is optional with default false, so SubSection() with no argument passes false.
	    /// </summary>
	    global::EvmeVio.ISection SubSection(bool Open = false);
	}

	/// <summary>
	/// Permissions are indexed only by int, unlike the VARIANT-indexed member and index
	/// collections.
	/// </summary>
	[Guid("4FB18FB7-CFE8-4CAE-B874-37E7CA443051")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IPermissions : IEnumerable
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x68030001)]
		[SpecialName]
		IPermission get_ItemByIndex([In] int Index);
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[TypeLibFunc(64)]
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		new IEnumerator GetEnumerator();
		[DispId(0x60020003)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Add([In][MarshalAs(UnmanagedType.Interface)] IPermission Permission);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020004)]
		void Remove([In] int Index);
		/// <summary>
		/// Permission and user identities are passed as GUID strings in BSTRs, together with an
		/// AccessValueEnum level.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020005)]
		void SetPermission([MarshalAs(UnmanagedType.BStr), In] string PermissionGUID, [MarshalAs(UnmanagedType.BStr), In] string UserGUID, [In] AccessValueEnum Access);
		/// <summary>
		/// UserGUID is optional. Omitting it passes no string to the native clone.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60020006)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		IPermissions GetClone([Optional, MarshalAs(UnmanagedType.BStr), In] string UserGUID);
	}

	/// <summary>
	/// A list of IRefreshMember entries that can be rebuilt from a section with Refresh.
	/// </summary>
	[Guid("64565928-A1D3-4F22-94CA-F102651E90BF")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IRefreshMembers : IEnumerable
	{
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[TypeLibFunc(64)]
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		new IEnumerator GetEnumerator();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020003)]
		void Add([MarshalAs(UnmanagedType.Interface), In] IRefreshMember RefreshMember);
		/// <summary>
		/// AddRefreshMember builds an entry from a name and type and returns it, whereas Add takes
		/// an already built IRefreshMember.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60020004)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		IRefreshMember AddRefreshMember([MarshalAs(UnmanagedType.BStr), In] string MemberName, [In] RefreshMemberTypeEnum RefreshMemberType);
		[DispId(0x60020005)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Clear();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020006)]
		void Remove([In][MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// IgnoreCurrentSectionMembers defaults to false when omitted.
		/// </summary>
		[DispId(0x60020007)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Refresh([MarshalAs(UnmanagedType.Interface), In] ISection Section, [In, Optional, DefaultParameterValue(false)] bool IgnoreCurrentSectionMembers);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60020008)]
		IRefreshMembers GetClone();
	}

	/// <summary>
	/// Unlike the other collections, GetEnumerator is declared last here, so its vtable slot
	/// follows Remove.
	/// </summary>
	[Guid("E21385B8-A05D-4A4E-8A12-03B853946715")]
	[TypeLibType(4304)]
	[ComImport]
	public interface _IIndexes : IEnumerable
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020002)]
		IIndexes GetClone();
		[DispId(0x60020003)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Add([MarshalAs(UnmanagedType.Interface), In] IIndex Item);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(0x60020004)]
		void Clear();
		/// <summary>
		/// Index is a VARIANT, matching the Remove signatures of the member and refresh-member
		/// collections.
		/// </summary>
		[DispId(0x60020005)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Remove([MarshalAs(UnmanagedType.Struct), In] object Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		[TypeLibFunc(64)]
		new IEnumerator GetEnumerator();
	}
}
