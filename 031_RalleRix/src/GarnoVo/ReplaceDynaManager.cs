/*
 * Declares managed wrappers for COM classes: two collections (rows and sections), a section
 * object, and six action objects. Each class is marked ComImport with a Guid, so creating one with
 * new asks COM for the class with that CLSID. Each extern method marked InternalCall has no
 * managed body; the runtime forwards the call to the matching method on the COM object. All eight
 * classes implement _IXMLSerializable, so their state can be written to and read back from an
 * MSXML DOM element. The six classes that also implement _IAction add Execute and ShowEditor.
 */
namespace GarnoVo
{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using BelraRen;
	using RalleRix;
	using EvmeVio;
	using LormeVio;
	using MSXML2;

	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated, so callers reach these
	/// members through the interfaces listed on the class. Rows are added, removed and enumerated
	/// through this object.
	/// </summary>
	[Guid("6F8B57E3-50BD-4780-AC95-6AB36171F3DD")]
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	public class CRecordRowsClass : _CRecordRows, CRecordRows, _IXMLSerializable, IEnumerable
	{
		/// <summary>
		/// Row crosses to COM as an interface pointer, so it must be a COM-visible CRecordRow. The
		/// DispId lets late-bound callers reach the same member by dispatch ID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)]
		public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CRecordRow Row);
		/// <summary>
		/// Index is marshaled as a VARIANT, so any value type can be passed. The COM object alone
		/// decides which values name a row, and what happens with an index that matches none.
		/// </summary>
		[DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler wraps the IEnumVARIANT
		/// returned by COM as an IEnumerator, which lets foreach walk the rows.
		/// </summary>
		[DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
		[DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Clear();
		/// <summary>
		/// Element is passed by reference in both directions, so the COM side can replace the
		/// caller's element reference as well as return one. Read both the ref argument and the
		/// return value after the call.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		/// <summary>
		/// Restores the object's state from Element. The ref parameter may come back pointing at a
		/// different element than the one passed in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
	}

	/// <summary>
	/// Exposes only XML serialization directly. Its other members come through the _CRecordSection
	/// and CRecordSection interfaces it lists.
	/// </summary>
	[ComImport, Guid("02A11883-77F2-4682-A4E6-75820AD79924"), TypeLibType(TypeLibTypeFlags.FDispatchable), ClassInterface(ClassInterfaceType.None)]
	public class CRecordSectionClass : _CRecordSection, CRecordSection, _IXMLSerializable
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
	}

	/// <summary>
	/// Follows the same pattern as CRecordRowsClass, with the same DispIds for Add, Remove and
	/// Clear, but holds CRecordSection items.
	/// </summary>
	[ComImport, Guid("2DC4A78F-201F-49A7-A248-1A30B34C5BFF"), TypeLibType(TypeLibTypeFlags.FDispatchable), ClassInterface(ClassInterfaceType.None)]
	public class CRecordSectionsClass : _CRecordSections, CRecordSections, _IXMLSerializable, IEnumerable
	{
		[DispId(0x60030002), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CRecordSection Section);
		[DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// This is the DISPID_NEWENUM member with the same enumerator marshaling, so foreach over
		/// this collection yields sections through COM enumeration.
		/// </summary>
		[DispId(-4), MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
		[DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Clear();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
	}

	/// <summary>
	/// The first of six action wrappers. Each pairs XML persistence with the _IAction members
	/// Execute and ShowEditor.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), Guid("15B36FD1-D955-4FC9-A736-A7CFF5B361D0"), TypeLibType(TypeLibTypeFlags.FDispatchable), ComImport]
	public class CRefreshCurrentRecordClass : _CRefreshCurrentRecord, CRefreshCurrentRecord, _IXMLSerializable, _IAction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		/// <summary>
		/// Properties goes to COM as an interface pointer. The bool result is whatever the COM
		/// implementation returns, with no managed post-processing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
		/// <summary>
		/// AutoCompleted is an optional in/out bool that defaults to false, so the COM side can
		/// report back through it. When Properties is omitted, IDispatchConstant makes the runtime
		/// pass a null dispatch pointer instead of an actual object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), Optional, In, IDispatchConstant] CProperties Properties);
	}

	[ClassInterface(ClassInterfaceType.None), Guid("35CD447E-EDC6-4187-B9A8-E9874165FC33"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public class CRefreshDisplayFieldClass : _CRefreshDisplayField, CRefreshDisplayField, _IXMLSerializable, _IAction
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		/// <summary>
		/// Uses the same Execute contract as the other actions. The result comes straight from the
		/// COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([Optional, In, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [IDispatchConstant, MarshalAs(UnmanagedType.Interface), Optional, In] CProperties Properties);
	}

	[TypeLibType(TypeLibTypeFlags.FDispatchable), ClassInterface(ClassInterfaceType.None), ComImport, Guid("C09ACA8C-A741-48CD-9135-01529C553F31")]
	public class CRemoveRowClass : _CRemoveRow, CRemoveRow, _IXMLSerializable, _IAction
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
		/// <summary>
		/// Forwards Properties to the COM object's Execute. The row-removal behaviour itself lives
		/// entirely on the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
		/// <summary>
		/// The attribute order differs from the other ShowEditor declarations, but the marshaling
		/// is the same: optional ref bool defaulting to false, and an optional Properties passed as
		/// a null dispatch pointer when omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([Optional, Out, In, DefaultParameterValue(false)] ref bool AutoCompleted, [Optional, In, IDispatchConstant, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
	}

	[TypeLibType(TypeLibTypeFlags.FDispatchable), ComImport, Guid("770A4E70-BE66-44AD-BA0C-4DE926CED85A"), ClassInterface(ClassInterfaceType.None)]
	public class CRequeryClass : _CRequery, CRequery, _IXMLSerializable, _IAction
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
		/// <summary>
		/// Forwards Properties to the COM object's Execute and returns its bool result unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([In, Optional, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), IDispatchConstant, Optional, In] CProperties Properties);
	}

	/// <summary>
	/// Besides serialization and _IAction, this class implements _IContext. This class declares no
	/// _IContext members itself.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("2BE7D5C9-44D8-416B-805F-54601432436A")]
	public class CRunProgramClass : _CRunProgram, CRunProgram, _IXMLSerializable, _IAction, _IContext
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([MarshalAs(UnmanagedType.Interface), Out, In] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), In, Out] ref IXMLDOMElement Element);
		/// <summary>
		/// Properties is passed in unchanged. Any changes to it are made by the COM implementation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([In, MarshalAs(UnmanagedType.Interface)] CProperties Properties);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([In, Optional, Out, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] CProperties Properties);
	}

	/// <summary>
	/// The last action wrapper. Like CRunProgramClass, it also implements _IContext alongside
	/// _IXMLSerializable and _IAction.
	/// </summary>
	[Guid("584E92D5-3B52-4858-8E02-05991EBD4C30"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public class CSaveClass : _CSave, CSave, _IXMLSerializable, _IAction, _IContext
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IXMLDOMElement XMLSerialize([Out, MarshalAs(UnmanagedType.Interface), In] ref IXMLDOMElement Element);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void XMLDeserialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
		/// <summary>
		/// Returns the bool produced by the COM object's Execute for the given Properties.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Execute([MarshalAs(UnmanagedType.Interface), In] CProperties Properties);
		/// <summary>
		/// When AutoCompleted is passed, it is sent in and read back. When it is omitted, false is
		/// supplied.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool ShowEditor([In, Out, Optional, DefaultParameterValue(false)] ref bool AutoCompleted, [MarshalAs(UnmanagedType.Interface), In, IDispatchConstant, Optional] CProperties Properties);
	}
}
