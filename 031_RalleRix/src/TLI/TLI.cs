/*
 * Declares managed views of COM type-library browsing objects so that .NET code can call them
 * through runtime-callable wrappers. It contains four imported interfaces with no managed bodies
 * and four enums of kind and flag values. Interfaces and Declarations are short-indexed
 * collections that hand out InterfaceInfo and DeclarationInfo items. InterfaceInfo in turn leads
 * to members, a TypeLibInfo parent, another Interfaces collection and a VarTypeInfo. The runtime
 * sends every interface call to a native vtable slot, so declaration order, including the members
 * that take and return nothing, defines the binary layout and must stay as written.
 */
namespace TLI
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Collection that hands out DeclarationInfo items. ComImport means the CLR never builds this
    /// type itself; it casts a COM object to it by querying for the Guid, so a changed Guid makes
    /// that cast fail. A ComImport interface does not take its vtable slots from its base, so the
    /// _BaseTypeInfos members are repeated here with new, in the same order, ahead of the two
    /// members this interface adds.
    /// </summary>
    [ComImport, Guid("8B21774E-717D-11CE-AB5B-D41203C10000"), TypeLibType(((short) (4288)))]
    public interface Declarations : _BaseTypeInfos
    {
        /// <summary>
        /// InternalCall with MethodCodeType.Runtime marks a member with no IL body, so the call
        /// goes straight to the native function in this position.
        /// </summary>
        [DispId(0x60020000), TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new TypeInfos Me();
        /// <summary>
        /// Takes no arguments and returns nothing, but it keeps its slot and dispatch id so that
        /// GetEnumerator and the members after it reach the right native entries; removing it
        /// shifts every later call onto the wrong function.
        /// </summary>
        [DispId(0x60020001), TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void _placeholder_destructor();
        /// <summary>
        /// Dispatch id -4 is the standard new-enumerator id. The custom marshaler wraps the native
        /// IEnumVARIANT in an IEnumerator, and because C# foreach only needs a public
        /// GetEnumerator, a foreach over this interface works even though it does not declare
        /// IEnumerable.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// A 16-bit count, so the collection can report at most 32767 items through it.
        /// </summary>
        [DispId(0x60020003)]
        new short Count { [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Dispatch id 0 makes this the default member for late-bound callers. It is redeclared
        /// with new so the item comes back typed as DeclarationInfo.
        /// </summary>
        [DispId(0)]
        new DeclarationInfo this[[In] short Index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// SpecialName with a get_ prefix exposes a named, parameterized property as a plain
        /// method, since C# cannot declare one. It takes a type-info number rather than a position
        /// in the collection, which sets it apart from the indexer above.
        /// </summary>
        [DispId(0x60030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DeclarationInfo get_IndexedItem([In] short TypeInfoNumber);
        /// <summary>
        /// In and Out on a ref BSTR mean the caller must pass a variable, and whatever string the
        /// native side writes back replaces that variable's value after the call.
        /// </summary>
        [DispId(0x60030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DeclarationInfo get_NamedItem([In, Out, MarshalAs(UnmanagedType.BStr)] ref string TypeInfoName);
    }

    /// <summary>
    /// Values are implicit and run 0, 1 and 2 in declaration order, so reordering the members
    /// changes the numbers they match.
    /// </summary>
    public enum DescKinds
    {
        DESCKIND_NONE,
        DESCKIND_FUNCDESC,
        DESCKIND_VARDESC
    }

    /// <summary>
    /// Every named value except NONE and DEFAULTFILTER is a single bit, so values combine with
    /// bitwise OR and are tested with AND; for example, a hidden, non-browsable function carries
    /// 0x40 | 0x400 = 0x440.
    /// </summary>
    public enum FuncFlags
    {
        FUNCFLAG_NONE = 0,
        FUNCFLAG_FRESTRICTED = 1,
        FUNCFLAG_FSOURCE = 2,
        FUNCFLAG_FBINDABLE = 4,
        FUNCFLAG_FREQUESTEDIT = 8,
        FUNCFLAG_FDISPLAYBIND = 0x10,
        FUNCFLAG_FDEFAULTBIND = 0x20,
        FUNCFLAG_FHIDDEN = 0x40,
        FUNCFLAG_FUSESGETLASTERROR = 0x80,
        FUNCFLAG_FDEFAULTCOLLELEM = 0x100,
        FUNCFLAG_FUIDEFAULT = 0x200,
        FUNCFLAG_FNONBROWSABLE = 0x400,
        FUNCFLAG_FREPLACEABLE = 0x800,
        FUNCFLAG_FIMMEDIATEBIND = 0x1000,
        /// <summary>
        /// A combined mask rather than a single bit: 0x41 is FUNCFLAG_FHIDDEN (0x40) plus
        /// FUNCFLAG_FRESTRICTED (1), so (flags &amp; FUNCFLAG_DEFAULTFILTER) != 0 holds when either
        /// bit is set.
        /// </summary>
        FUNCFLAG_DEFAULTFILTER = 0x41
    }

    /// <summary>
    /// Single-bit parameter flags; a parameter marked both in and out carries FIN | FOUT = 3.
    /// </summary>
    public enum IDLFlags
    {
        IDLFLAG_NONE = 0,
        IDLFLAG_FIN = 1,
        IDLFLAG_FOUT = 2,
        IDLFLAG_FLCID = 4,
        IDLFLAG_FRETVAL = 8
    }

    /// <summary>
    /// Has no member for 0, so a value with no bits set has no name and ToString prints it as its
    /// number.
    /// </summary>
    public enum ImplTypeFlags
    {
        IMPLTYPEFLAG_FDEFAULT = 1,
        IMPLTYPEFLAG_FSOURCE = 2,
        IMPLTYPEFLAG_FRESTRICTED = 4,
        IMPLTYPEFLAG_FDEFAULTVTABLE = 8
    }

    /// <summary>
    /// Describes a single type rather than a collection. It has no base interface, so its vtable is
    /// exactly the members below in this order, including the entries that take and return nothing.
    /// </summary>
    [ComImport, TypeLibType(((short) (4288))), Guid("8B217741-717D-11CE-AB5B-D41203C10000")]
    public interface InterfaceInfo
    {
        [DispId(0x60020000), TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        InterfaceInfo Me();
        [DispId(0x60020001), TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _placeholder_destructor();
        [DispId(0)]
        string Name { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60020003)]
        string GUID { [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// _OldHelpString here and _OldTypeKind below take and return nothing; they hold their
        /// slots so that HelpContext, TypeKindString and the rest keep their native positions.
        /// </summary>
        [TypeLibFunc(((short) 1)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020004)]
        void _OldHelpString();
        [DispId(0x60020005)]
        int HelpContext { [DispId(0x60020005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(0x60020006)]
        string HelpFile { [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60020007)]
        short AttributeMask { [DispId(0x60020007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The out array is marshaled from a SAFEARRAY of BSTR into a new string[], and the short
        /// result comes back separately from it.
        /// </summary>
        [DispId(0x60020008), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short get_AttributeStrings([MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] out string[] AttributeArray);
        [TypeLibFunc(((short) 1)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        void _OldTypeKind();
        [DispId(0x6002000a)]
        string TypeKindString { [DispId(0x6002000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x6002000b)]
        short TypeInfoNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)] get; }
        /// <summary>
        /// Returns another InterfaceInfo, so a caller can step from one type descriptor to a
        /// related one without going through a collection.
        /// </summary>
        [DispId(0x6002000c)]
        InterfaceInfo VTableInterface { [DispId(0x6002000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT, so the native side
        /// receives whatever type the boxed argument holds and chooses the lookup from that.
        /// </summary>
        [DispId(0x6002000d), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        MemberInfo get_GetMember([MarshalAs(UnmanagedType.Struct), In] object Index);
        [DispId(0x6002000e)]
        Members Members { [DispId(0x6002000e), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x6002000f)]
        TypeLibInfo Parent { [DispId(0x6002000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Returns the Interfaces collection declared in this file, so its items are again
        /// InterfaceInfo objects.
        /// </summary>
        [DispId(0x60020010)]
        Interfaces ImpliedInterfaces { [DispId(0x60020010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// These two entries, like the other void members, keep their dispatch ids and slots; with
        /// no parameters or result they cannot return data to managed callers.
        /// </summary>
        [DispId(0x60020011), TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _DefaultInterface();
        [DispId(0x60020012), TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _DefaultEventInterface();
        [DispId(0x60020013)]
        TypeKinds TypeKind { [DispId(0x60020013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(0x60020014)]
        VarTypeInfo ResolvedType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020014)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60020015)]
        CustomDataCollection CustomDataCollection { [DispId(0x60020015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The default of 0 is compiled into each call site, so a caller that omits the locale
        /// passes 0 to the native method.
        /// </summary>
        [DispId(0x60020016), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_HelpString([In] int LCID = 0);
        /// <summary>
        /// Comes back as a raw IUnknown held in a plain object rather than as a typed interface, so
        /// a caller must cast it to an interface the object supports before using it.
        /// </summary>
        [DispId(0x60020017)]
        object ITypeInfo { [TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020017)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
        [DispId(0x60020018)]
        short MajorVersion { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020018)] get; }
        [DispId(0x60020019)]
        short MinorVersion { [DispId(0x60020019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Same optional locale rule as get_HelpString: an omitted argument is sent as 0.
        /// </summary>
        [DispId(0x6002001a), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_HelpStringDll([In] int LCID = 0);
        [DispId(0x6002001b)]
        int HelpStringContext { [DispId(0x6002001b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// Same layout as Declarations; it differs only in its Guid and in handing out InterfaceInfo
    /// instead of DeclarationInfo, and the inherited members are again redeclared with new so that
    /// their slots come first.
    /// </summary>
    [ComImport, TypeLibType(((short) (4288))), Guid("8B217742-717D-11CE-AB5B-D41203C10000")]
    public interface Interfaces : _BaseTypeInfos
    {
        [DispId(0x60020000), TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        new TypeInfos Me();
        [TypeLibFunc(((short) 0x41)), DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        new void _placeholder_destructor();
        /// <summary>
        /// IEnumerator.Current is typed as object, so each enumerated item has to be cast to
        /// InterfaceInfo before its members can be read.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        [DispId(0x60020003)]
        new short Count { [DispId(0x60020003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(0)]
        new InterfaceInfo this[[In] short Index] { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Looks an item up by type-info number rather than by position, as in Declarations.
        /// </summary>
        [DispId(0x60030001), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        InterfaceInfo get_IndexedItem([In] short TypeInfoNumber);
        /// <summary>
        /// The name is passed by reference as an in/out BSTR, so the caller's variable holds
        /// whatever string the native side writes back.
        /// </summary>
        [DispId(0x60030002), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        InterfaceInfo get_NamedItem([In, Out, MarshalAs(UnmanagedType.BStr)] ref string TypeInfoName);
    }

    /// <summary>
    /// Its first eleven members, from Me through TypeInfoNumber, match InterfaceInfo in order and
    /// dispatch id. Parent and every member from TypeKind to the end also keep the same ids and
    /// slots, though fewer of the members in between are usable here.
    /// </summary>
    [ComImport, TypeLibType(((short) (4288))), Guid("8B217761-717D-11CE-AB5B-D41203C10000")]
    public interface IntrinsicAliasInfo
    {
        [DispId(0x60020000), TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IntrinsicAliasInfo Me();
        [TypeLibFunc(((short) 0x41)), DispId(0x60020001), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _placeholder_destructor();
        [DispId(0)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60020003)]
        string GUID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020003)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [TypeLibFunc(((short) 1)), DispId(0x60020004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _OldHelpString();
        [DispId(0x60020005)]
        int HelpContext { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020005)] get; }
        [DispId(0x60020006)]
        string HelpFile { [DispId(0x60020006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60020007)]
        short AttributeMask { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020007)] get; }
        [DispId(0x60020008), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short get_AttributeStrings([MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_BSTR)] out string[] AttributeArray);
        [TypeLibFunc(((short) 1)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020009)]
        void _OldTypeKind();
        [DispId(0x6002000a)]
        string TypeKindString { [DispId(0x6002000a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x6002000b)]
        short TypeInfoNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000b)] get; }
        /// <summary>
        /// From this entry through _DefaultEventInterface, every member except Parent is void and
        /// parameterless but keeps the dispatch id that InterfaceInfo uses at the same position.
        /// This is what keeps Parent and everything after it in matching slots, so none of these
        /// entries can be deleted.
        /// </summary>
        [TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000c)]
        void _placeholder_VTableInterface();
        [TypeLibFunc(((short) 0x41)), DispId(0x6002000d), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _placeholder_GetMember();
        [TypeLibFunc(((short) 0x41)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6002000e)]
        void _placeholder_Members();
        [DispId(0x6002000f)]
        TypeLibInfo Parent { [DispId(0x6002000f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [TypeLibFunc(((short) 0x41)), DispId(0x60020010), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _ImpliedInterfaces();
        [TypeLibFunc(((short) 0x41)), DispId(0x60020011), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _DefaultInterface();
        [TypeLibFunc(((short) 0x41)), DispId(0x60020012), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void _DefaultEventInterface();
        [DispId(0x60020013)]
        TypeKinds TypeKind { [DispId(0x60020013), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(0x60020014)]
        VarTypeInfo ResolvedType { [DispId(0x60020014), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(0x60020015)]
        CustomDataCollection CustomDataCollection { [DispId(0x60020015), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The locale defaults to 0 at the call site, as in InterfaceInfo.
        /// </summary>
        [DispId(0x60020016), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_HelpString([In] int LCID = 0);
        /// <summary>
        /// Returned as a plain object marshaled from IUnknown; cast it to a supported interface
        /// before use.
        /// </summary>
        [DispId(0x60020017)]
        object ITypeInfo { [DispId(0x60020017), TypeLibFunc(((short) 0x40)), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.IUnknown)] get; }
        [DispId(0x60020018)]
        short MajorVersion { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60020018)] get; }
        [DispId(0x60020019)]
        short MinorVersion { [DispId(0x60020019), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// As with get_HelpString, an omitted locale is sent as 0.
        /// </summary>
        [DispId(0x6002001a), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_HelpStringDll([In] int LCID = 0);
        [DispId(0x6002001b)]
        int HelpStringContext { [DispId(0x6002001b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
