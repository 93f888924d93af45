/*
 * Declares two COM interfaces for reading type-library metadata. CoClassInfo describes one
 * coclass: its name, GUID, help data, attributes, version, default and event interfaces, owning
 * TypeLibInfo and raw ITypeInfo. CoClasses is a collection of them built on _BaseTypeInfos. Items
 * are fetched by position, by type-info number or by name, each yielding a CoClassInfo, and Parent
 * leads back to the library. Both are dual interfaces, so member order sets vtable slots and must
 * stay unchanged.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TLI
{
	[Guid("8B217743-717D-11CE-AB5B-D41203C10000")]
	[TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface CoClassInfo
	{
		[DispId(1610743808)]
		[TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.Interface)]
		CoClassInfo Me();

		/// <summary>
		/// Flag 65 combines FRestricted and FHidden, so scripting callers cannot reach this member,
		/// but it must stay to hold its vtable slot.
		/// </summary>
		[DispId(1610743809)]
		[TypeLibFunc((short)65)]
		void _placeholder_destructor();

		/// <summary>
		/// DispId 0 makes Name the default property for late-bound callers.
		/// </summary>
		[DispId(0)]
		string Name
		{
			[DispId(0)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(1610743811)]
		string GUID
		{
			[DispId(1610743811)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Flag 1 is FRestricted alone, so the member is visible but not callable from macro
		/// languages, and it still keeps its slot in the order.
		/// </summary>
		[DispId(1610743812)]
		[TypeLibFunc((short)1)]
		void _OldHelpString();

		[DispId(1610743813)]
		int HelpContext
		{
			[DispId(1610743813)]
			get;
		}

		[DispId(1610743814)]
		string HelpFile
		{
			[DispId(1610743814)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(1610743815)]
		short AttributeMask
		{
			[DispId(1610743815)]
			get;
		}

		/// <summary>
		/// It is declared as an indexer so the getter can take the BSTR SAFEARRAY parameter.
		/// IndexerName publishes it as AttributeStrings, and because the array is marked Out it is
		/// filled by the callee.
		/// </summary>
		[IndexerName("AttributeStrings")]
		[DispId(1610743816)]
		short this[[Out][MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)] string[] AttributeArray]
		{
			[DispId(1610743816)]
			get;
		}

		[DispId(1610743817)]
		[TypeLibFunc((short)1)]
		void _OldTypeKind();

		[DispId(1610743818)]
		string TypeKindString
		{
			[DispId(1610743818)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		[DispId(1610743819)]
		short TypeInfoNumber
		{
			[DispId(1610743819)]
			get;
		}

		[DispId(1610743820)]
		[TypeLibFunc((short)65)]
		void _placeholder_VTableInterface();

		[DispId(1610743821)]
		[TypeLibFunc((short)65)]
		void _placeholder_GetMember();

		[DispId(1610743822)]
		[TypeLibFunc((short)65)]
		void _placeholder_Members();

		[DispId(1610743823)]
		TypeLibInfo Parent
		{
			[DispId(1610743823)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610743824)]
		Interfaces Interfaces
		{
			[DispId(1610743824)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610743825)]
		InterfaceInfo DefaultInterface
		{
			[DispId(1610743825)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610743826)]
		InterfaceInfo DefaultEventInterface
		{
			[DispId(1610743826)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610743827)]
		TypeKinds TypeKind
		{
			[DispId(1610743827)]
			get;
		}

		[DispId(1610743828)]
		VarTypeInfo ResolvedType
		{
			[DispId(1610743828)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610743829)]
		CustomDataCollection CustomDataCollection
		{
			[DispId(1610743829)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// LCID defaults to 0, so callers can omit the locale.
		/// </summary>
		[DispId(1610743830)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_HelpString([In] int LCID = 0);
		/// <summary>
		/// It is marshaled as a raw IUnknown, so it arrives as an untyped object that callers must
		/// cast before use.
		/// </summary>
		[DispId(1610743831)]
		object ITypeInfo
		{
			[DispId(1610743831)]
			[TypeLibFunc((short)64)]
			[return: MarshalAs(UnmanagedType.IUnknown)]
			get;
		}

		[DispId(1610743832)]
		short MajorVersion
		{
			[DispId(1610743832)]
			get;
		}

		[DispId(1610743833)]
		short MinorVersion
		{
			[DispId(1610743833)]
			get;
		}

		[DispId(1610743834)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_HelpStringDll([In] int LCID = 0);
		[DispId(1610743835)]
		int HelpStringContext
		{
			[DispId(1610743835)]
			get;
		}
	}

	/// <summary>
	/// Items are returned through members that hide the _BaseTypeInfos versions, retyped to
	/// CoClassInfo.
	/// </summary>
	[Guid("8B217744-717D-11CE-AB5B-D41203C10000")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible)]
	[ComImport]
	public interface CoClasses : _BaseTypeInfos
	{
		[DispId(1610743808)]
		[TypeLibFunc((short)64)]
		[return: MarshalAs(UnmanagedType.Interface)]
		TypeInfos Me();

		[DispId(1610743809)]
		[TypeLibFunc((short)65)]
		void _placeholder_destructor();

		/// <summary>
		/// This enumerator is marshaled as in the StdFormat collection, turning IEnumVARIANT into
		/// an IEnumerator for foreach.
		/// </summary>
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();

		[DispId(1610743811)]
		short Count
		{
			[DispId(1610743811)]
			get;
		}

		/// <summary>
		/// The new keyword hides the base indexer so items come back typed as CoClassInfo, and
		/// DispId 0 makes it the default member.
		/// </summary>
		[DispId(0)]
		new CoClassInfo this[[In] short Index]
		{
			[DispId(0)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		[DispId(1610809345)]
		[return: MarshalAs(UnmanagedType.Interface)]
		new CoClassInfo get_IndexedItem([In] short TypeInfoNumber);
		/// <summary>
		/// The name is passed In and Out as a BSTR, so the callee may write back into the caller's
		/// string variable.
		/// </summary>
		[DispId(1610809346)]
		[return: MarshalAs(UnmanagedType.Interface)]
		new CoClassInfo get_NamedItem([In][Out][MarshalAs(UnmanagedType.BStr)] ref string TypeInfoName);
	}
}
