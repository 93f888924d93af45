/*
 * Declares the COM-imported dual interface describing one type from a type library, with the same
 * members, signatures and DispIds as ConstantInfo. Because every member is InternalCall, the
 * runtime reaches the COM object by vtable slot or by DispId. The order of declarations, including
 * the restricted placeholders, therefore decides which native function each call lands on. Any
 * edit here must keep the slot order the COM object exposes.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.CompilerServices;

namespace TLI
{
	#region DeclarationInfo Interface
	/// <summary>
	/// Only this GUID sets the COM identity of the interface apart from ConstantInfo. The runtime
	/// uses it in QueryInterface when a COM object is cast to DeclarationInfo.
	/// </summary>
	[ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("8B21774F-717D-11CE-AB5B-D41203C10000")]
	public interface DeclarationInfo  
	{
		/// <summary>
		/// Me returns the same object typed as DeclarationInfo. FHidden keeps it out of object
		/// browsers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808), TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[return:MarshalAs(UnmanagedType.Interface)] DeclarationInfo Me();

		/// <summary>
		/// This restricted, parameterless slot holds a vtable position. Removing it would shift
		/// every later member onto the wrong native function.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(1610743809)]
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
		/// IndexerName exposes this indexer as AttributeStrings. The string array is marshaled as a
		/// SAFEARRAY of BSTR, and the call yields a short.
		/// </summary>
		[IndexerName("AttributeStrings"), DispId(1610743816)] short this[[MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] string[] AttributeArray]
		{
			[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743816)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted), DispId(1610743817)]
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

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(1610743820)]
		void _placeholder_VTableInterface();

		/// <summary>
		/// The object index is marshaled as a VARIANT, so any value a VARIANT can hold may be
		/// passed.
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

		/// <summary>
		/// Together with the next two slots, this restricted, hidden, parameterless method keeps
		/// TypeKind at DispId 1610743827 and at its vtable offset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(1610743824)]
		void _ImpliedInterfaces();

		[MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FRestricted | TypeLibFuncFlags.FHidden), DispId(1610743825)]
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
		/// Omitting LCID passes 0 to the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610743830)]
		[return:MarshalAs(UnmanagedType.BStr)] string get_HelpString([In] int LCID = 0);

		/// <summary>
		/// The value is marshaled as IUnknown and arrives as an untyped object that must be cast
		/// before use.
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
		/// Shares get_HelpString's default LCID of 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(1610743834)]
		[return:MarshalAs(UnmanagedType.BStr)]string get_HelpStringDll([In] int LCID = 0);

		/// <summary>
		/// As the final slot, its DispId 1610743835 ends the run that started at 1610743808 with
		/// Me.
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
