/*
 * Declares a COM-imported dual interface through which managed code reads one constant type from a
 * type library. It exposes the type's name, GUID, help data, attribute flags, kind, members,
 * owning library, resolved type, custom data and version numbers. Every member is InternalCall, so
 * the runtime forwards each call to the COM object through its vtable slot, or through its DispId
 * when late bound. That makes the order of the declarations, including the restricted
 * placeholders, part of the binary contract.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region ConstantInfo Interface

	/// <summary>
	/// FDual together with FDispatchable lets the runtime reach members either by vtable offset or
	/// through IDispatch. FNonExtensible says the object offers no members beyond the ones declared
	/// here.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B21774D-717D-11CE-AB5B-D41203C10000")]
	public interface ConstantInfo
	{
		/// <summary>
		/// DispIds start at 1610743808 and rise by one for each declared slot. Name takes DispId 0,
		/// the default member, in the slot that would otherwise be 1610743810, so GUID continues at
		/// 1610743811.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[return:MarshalAs(UnmanagedType.Interface)] TypeInfo Me();

		/// <summary>
		/// This slot is void, takes no parameters and is restricted and hidden, and it holds a
		/// vtable position so later members keep their offsets. Deleting it would send every
		/// following call to the wrong native function.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _placeholder_destructor();

		[DispId(0)]
		string Name
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(0)]
			[return:MarshalAs(UnmanagedType.BStr)] get;
		}

		[DispId(1610743811)]
		string GUID
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)]
			[return:MarshalAs(UnmanagedType.BStr)] get;
		}

		/// <summary>
		/// Like the placeholders, this restricted slot only keeps the layout. Readable help text
		/// comes from get_HelpString, which takes a locale ID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743812), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		void _OldHelpString();

		[DispId(1610743813)]
		int HelpContext
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)]
			get;
		}

		[DispId(1610743814)]
		string HelpFile
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743814)]
			[return:MarshalAs(UnmanagedType.BStr)] get;
		}

		[DispId(1610743815)]
		short AttributeMask
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)]
			get;
		}

		/// <summary>
		/// IndexerName makes this indexer appear as AttributeStrings to other .NET languages. The
		/// string array argument is marshaled as a SAFEARRAY of BSTR, and the call yields a short.
		/// </summary>
		[IndexerName("AttributeStrings"), DispId(1610743816)] short this[[MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] string[] AttributeArray]
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743816)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743817), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
		void _OldTypeKind();

		[DispId(1610743818)]
		string TypeKindString
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743818)]
			[return:MarshalAs(UnmanagedType.BStr)] get;
		}

		[DispId(1610743819)]
		short TypeInfoNumber
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743819)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743820), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _placeholder_VTableInterface();

		/// <summary>
		/// SpecialName marks this as an accessor-style method. Its object argument is marshaled as
		/// a VARIANT, so the caller may pass any value a VARIANT can carry.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610743821)]
		[return:MarshalAs(UnmanagedType.Interface)] MemberInfo get_GetMember([In, MarshalAs(UnmanagedType.Struct)] object Index);

		[DispId(1610743822)]
		Members Members
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743822)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		[DispId(1610743823)]
		TypeLibInfo Parent
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743823)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743824), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _ImpliedInterfaces();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743825), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _DefaultInterface();

		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743826), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden)]
		void _DefaultEventInterface();

		[DispId(1610743827)]
		TypeKinds TypeKind
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743827)]
			get;
		}

		[DispId(1610743828)]
		VarTypeInfo ResolvedType
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743828)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		[DispId(1610743829)]
		CustomDataCollection CustomDataCollection
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743829)]
			[return:MarshalAs(UnmanagedType.Interface)] get;
		}

		/// <summary>
		/// LCID defaults to 0, so a call that omits the locale passes 0 to the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610743830)]
		[return:MarshalAs(UnmanagedType.BStr)] string get_HelpString([In] int LCID = 0);

		/// <summary>
		/// The value is marshaled as IUnknown and surfaces as a plain object. Callers must cast it
		/// to a specific COM interface before using it.
		/// </summary>
		[DispId(1610743831)]
		object ITypeInfo
		{
			[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(1610743831)]
			[return:MarshalAs(UnmanagedType.IUnknown)] get;
		}

		[DispId(1610743832)]
		short MajorVersion
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743832)]
			get;
		}

		[DispId(1610743833)]
		short MinorVersion
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743833)]
			get;
		}

		/// <summary>
		/// Uses the same LCID default of 0 as get_HelpString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610743834)]
		[return:MarshalAs(UnmanagedType.BStr)]string get_HelpStringDll([In] int LCID = 0);

		/// <summary>
		/// This is the final slot, closing the DispId run that began at 1610743808 with Me.
		/// </summary>
		[DispId(1610743835)]
		int HelpStringContext
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743835)]
			get;
		}
	}
	#endregion
}
