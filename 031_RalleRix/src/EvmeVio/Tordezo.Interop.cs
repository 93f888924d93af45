/*
 * Declares COM-imported classes whose members have no managed bodies: each call goes through the
 * runtime's interop layer to a COM object created from the class GUID. Strings are passed as
 * BSTRs, object parameters as VARIANTs, and interface-typed arguments and returns as COM interface
 * pointers wrapped in runtime callable wrappers. The types connect through their signatures: the
 * section class exposes member, permission and index collections typed as interfaces that other
 * classes here implement. The collection classes offer enumerators and item accessors that return
 * the single-item interfaces. No managed fields are declared, so all state lives in the COM
 * objects.
 */
namespace EvmeVio
{
    /// <summary>
    /// Because of ComImport, the Guid here is the CLSID: constructing this class with new makes the
    /// runtime create the COM object registered under it. ClassInterface value 0 is
    /// ClassInterfaceType.None, so no class interface is generated, and late-bound callers reach
    /// members only through the implemented interfaces. The class has no constructor logic or
    /// fields of its own. It only lists the COM slots that managed callers bind to.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("0586F387-AA06-49F9-BACD-8B7486118E3F")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class IIndexClass : global::EvmeVio._IIndex, global::EvmeVio.IIndex
    {
        // Methods
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030008)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern global::EvmeVio.IIndex GetClone();

        /// <summary>
        /// The field name is marshalled as a BSTR and the result comes back as a boolean. In means
        /// nothing is copied back into the string afterwards. If the COM object reports a failure
        /// HRESULT, the runtime raises it as a managed exception, so callers should not treat an
        /// exception as a plain false.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030009)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IndexedFieldExists([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName);

        /// <summary>
        /// Takes the same BSTR marshalling as IndexedFieldExists but uses its own dispatch id. The
        /// two checks are separate COM calls, so one answering true says nothing about the other.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x6003000A)]
        public virtual extern bool IncludedFieldExists([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FieldName);

        /// <summary>
        /// Takes no arguments and returns nothing, so any effect shows only in the COM object's
        /// state. Callers see it through later reads such as the field checks above.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x6003000B)]
        public virtual extern void RecoverIndexedFieldsFromFieldsString();

        /// <summary>
        /// The return is a BSTR, which the interop layer converts to a managed string and frees. A
        /// null BSTR arrives as null, so callers should allow for that.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x6003000C)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetFieldsString();
        /// <summary>
        /// Only a getter is declared, so assigning Fields does not compile. Each read is a fresh
        /// COM call rather than a cached value.
        /// </summary>
        public virtual extern string Fields { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Read-only boolean. Like Fields, it has no setter and every read queries the COM object
        /// again.
        /// </summary>
        public virtual extern bool Unique { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Implements IEnumerable alongside the COM interfaces, so foreach works on an instance. The
    /// enumerator is supplied by GetEnumerator below.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("0B28CE33-0991-425B-BCE5-D3407CD5CC0D")]
    public class IIndexesClass : global::EvmeVio._IIndexes, global::EvmeVio.IIndexes, global::System.Collections.IEnumerable
    {
        // Methods
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030002)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern global::EvmeVio.IIndexes GetClone();

        /// <summary>
        /// The index is passed as a COM interface pointer taken from the wrapper the caller holds.
        /// Passing one of this file's IIndexClass instances hands over its underlying COM object,
        /// not a managed copy.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030003)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IIndex Item);

        /// <summary>
        /// No arguments. Whatever the collection holds is dropped on the COM side, and managed
        /// wrappers the caller still holds keep their own references.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030004)]
        public virtual extern void Clear();

        /// <summary>
        /// UnmanagedType.Struct marshals the object as a VARIANT, so callers may pass an int, a
        /// string or another value that VARIANT can carry. The COM object decides how to interpret
        /// it, and a value it rejects comes back as an exception.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030005)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM slot, and TypeLibFunc 0x40 marks the method
        /// hidden in type library browsers. The custom marshaler wraps the COM IEnumVARIANT in a
        /// managed IEnumerator, so foreach yields plain objects that callers cast to IIndex.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [global::System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Besides the methods, this class exposes a wide set of read-only properties plus the settable
    /// Required, HasDefault and DefaultValue. Each accessor is its own COM call, so reading several
    /// properties makes several round trips, and each value reflects the COM object's state at that
    /// moment.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("B172860C-B221-423C-BC8C-6050CD9BB182")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class IMemberClass : global::EvmeVio._IMember, global::EvmeVio.IMember
    {
        // Methods
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030024)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern global::EvmeVio.IMember GetClone();

        /// <summary>
        /// The source member is passed as an interface pointer. Any copying is done inside the COM
        /// object, and the caller's wrapper for the source stays valid afterwards.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030025)]
        public virtual extern void CopyMember([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IMember SourceMember);

        /// <summary>
        /// Returns a boolean straight from the COM object. Nothing is cached, so repeated calls may
        /// differ if the object changes in between.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030026)]
        public virtual extern bool IsCustomized();

        /// <summary>
        /// CurrentOnly defaults to false in C#, so a call with no arguments is compiled as
        /// Refresh(false).
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030027)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Refresh([global::System.Runtime.InteropServices.In] bool CurrentOnly = false);
        /// <summary>
        /// AllowView, like the other getter-only properties that follow, has no setter and cannot
        /// be assigned from managed code.
        /// </summary>
        public virtual extern bool AllowView { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string DataSource { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.DataTypeEnum DataType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.MemberTypeEnum MemberType { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string SourceField { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Unlike the properties around it, SubSection is a method with an argument. Omitting
        /// AutoLoad passes true, which is the opposite of the default on ISectionClass.SubSection.
        /// Callers switching between the two should pass the flag explicitly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EvmeVio.ISection SubSection(bool AutoLoad = true);
        public virtual extern global::EvmeVio.IValue Value { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string FullName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Required has both accessors, each forwarded separately, so a set followed by a get makes
        /// two COM calls. The get returns whatever the COM object stored, not necessarily the value
        /// last assigned.
        /// </summary>
        public virtual extern bool Required { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        public virtual extern bool Hidden { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool IsRTF { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern int MaxLen { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string OutputFormat { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern bool AllowEdit { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// HasDefault is settable in the same way as Required.
        /// </summary>
        public virtual extern bool HasDefault { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
        /// <summary>
        /// Typed as object, so values cross as VARIANTs in both directions. A managed value that
        /// VARIANT cannot represent fails at the interop boundary, and the getter may return any
        /// VARIANT-compatible type, so callers must check or cast the result.
        /// </summary>
        public virtual extern object DefaultValue { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }

    /// <summary>
    /// Item access comes in three forms: the default indexer taking a VARIANT index, the accessor
    /// get_MemberFromSourceField marked SpecialName with its own dispatch id, and the plain method
    /// MemberFromSourceField declared at the end. SpecialName presents the accessor as a
    /// parameterised property getter, which C# cannot declare by name.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("63536DFF-B052-4AEE-87C2-81A99C2B7F0F")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class IMembersClass : global::EvmeVio._IMembers, global::EvmeVio.IMembers, global::System.Collections.IEnumerable
    {
        // Properties
        [global::System.Runtime.InteropServices.DispId(0x68030002)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.CompilerServices.SpecialName]
        public virtual extern global::EvmeVio.IMember get_MemberFromSourceField([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceField);

        /// <summary>
        /// This is the same DISPID_NEWENUM pattern as on the index collection. foreach over an
        /// instance yields objects that callers cast to IMember.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The member is passed as an interface pointer. Adding a member read from another
        /// collection passes the same COM object, not a copy.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030004)]
        public virtual extern void Add([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IMember Member);

        /// <summary>
        /// The index crosses as a VARIANT, as with the other Remove methods taking object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030005)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        [global::System.Runtime.InteropServices.DispId(0x60030006)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        /// <summary>
        /// The enum crosses as its underlying integer. The order the collection takes afterwards is
        /// decided by the COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030007)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Sort([global::System.Runtime.InteropServices.In] global::EvmeVio.MembersSortKey SortKey);
        /// <summary>
        /// DispId 0 is DISPID_VALUE, the default member, so late-bound callers can index the
        /// collection directly. The object index crosses as a VARIANT, so either a number or a
        /// name-like string can be passed, and the COM side decides what each means.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        public virtual extern global::EvmeVio.IMember this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Section { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// This declares no dispatch id or MarshalAs, so the string uses the default COM string
        /// marshalling. It is a separate entry from the SpecialName accessor above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.IMember MemberFromSourceField(string SourceField);
    }

    /// <summary>
    /// Declares only GetClone beyond the interfaces it implements. The return is an interface
    /// pointer wrapped for managed use, and whether it shares state with the source is decided by
    /// the COM object.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("E02B72D4-21D1-44B0-BA74-F9EEA6F9B816")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class IPermissionClass : global::EvmeVio._IPermission, global::EvmeVio.IPermission
    {
        // Methods
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030003)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern global::EvmeVio.IPermission GetClone();
    }

    /// <summary>
    /// Unlike the other collections, items here are reached by an int through get_ItemByIndex, a
    /// SpecialName accessor with its own dispatch id. Remove also takes an int rather than a
    /// VARIANT, so passing a name does not compile.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("F1FF4B5F-A5D9-42BC-BDA3-07AD016C34BE")]
    public class IPermissionsClass : global::EvmeVio._IPermissions, global::EvmeVio.IPermissions, global::System.Collections.IEnumerable
    {
        // Properties
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x68030001)]
        [global::System.Runtime.CompilerServices.SpecialName]
        public virtual extern global::EvmeVio.IPermission get_ItemByIndex([global::System.Runtime.InteropServices.In] int Index);

        /// <summary>
        /// This is the same hidden DISPID_NEWENUM enumerator as the other collections. Yielded
        /// objects are cast to IPermission.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-4)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The permission is passed as an interface pointer to the COM collection.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030003)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IPermission Permission);

        /// <summary>
        /// The index is a plain 32-bit int with no VARIANT conversion, so only numeric positions
        /// can be passed. The valid range and base are set by the COM object, and an index it
        /// rejects surfaces as an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030004)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In] int Index);

        /// <summary>
        /// Both identifiers are passed as BSTRs, and the access value as the integer of
        /// AccessValueEnum. No checking of the strings happens on the managed side before the call.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030005)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetPermission([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string PermissionGUID, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string UserGUID, [global::System.Runtime.InteropServices.In] global::EvmeVio.AccessValueEnum Access);

        /// <summary>
        /// UserGUID is marked Optional for COM clients and marshalled as a BSTR. The returned
        /// collection is a new interface wrapper around whatever object the COM side hands back.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030006)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EvmeVio.IPermissions GetClone([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string UserGUID);
    }

    /// <summary>
    /// Holds refresh entries and offers two ways to add them: Add takes an existing IRefreshMember,
    /// and AddRefreshMember takes a name and an enum and returns an entry. Enumeration follows the
    /// same pattern as the other collections.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("02C422D1-78ED-485C-A228-6EC8368226C5")]
    public class IRefreshMembersClass : global::EvmeVio._IRefreshMembers, global::EvmeVio.IRefreshMembers, global::System.Collections.IEnumerable
    {
        // Methods
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [global::System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        [global::System.Runtime.InteropServices.DispId(-4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The entry is passed as an interface pointer, so the collection and the caller refer to
        /// the same COM object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030003)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Add([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.IRefreshMember RefreshMember);

        /// <summary>
        /// The name crosses as a BSTR and the type as its enum integer. The returned IRefreshMember
        /// is wrapped for managed use, so callers can change it after the call.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030004)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern global::EvmeVio.IRefreshMember AddRefreshMember([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string MemberName, [global::System.Runtime.InteropServices.In] global::EvmeVio.RefreshMemberTypeEnum RefreshMemberType);

        [global::System.Runtime.InteropServices.DispId(0x60030005)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        /// <summary>
        /// The index crosses as a VARIANT, as in the other collections' Remove.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030006)]
        public virtual extern void Remove([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Takes a section interface pointer plus a flag. IgnoreCurrentSectionMembers defaults to
        /// false, so a call passing only a section is compiled with false.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030007)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Refresh([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.In] bool IgnoreCurrentSectionMembers = false);

        /// <summary>
        /// Returns the collection interface wrapped for managed use. Any copying behaviour belongs
        /// to the COM object.
        /// </summary>
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        [global::System.Runtime.InteropServices.DispId(0x60030008)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern global::EvmeVio.IRefreshMembers GetClone();
    }

    /// <summary>
    /// ParseSQLExpression has three optional parameters. Section and Properties carry
    /// IDispatchConstant, which marks their default as an IDispatch value when omitted.
    /// InvalidParse is passed by reference and marked In and Out, so the value the COM side leaves
    /// in it is written back into the caller's variable. The parsed text returns as a BSTR
    /// converted to a managed string.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("7CF445F4-AB02-44CC-854D-97114B42C0B9")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class ISQLExpressionClass : global::EvmeVio._ISQLExpression, global::EvmeVio.ISQLExpression
    {
        // Methods
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030000)]
        public virtual extern string ParseSQLExpression([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)][global::System.Runtime.CompilerServices.IDispatchConstant] global::EvmeVio.ISection Section, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Out][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.DefaultParameterValue(false)] ref bool InvalidParse, [global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.Optional][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)][global::System.Runtime.CompilerServices.IDispatchConstant] global::LormeVio.CProperties Properties);
    }

    /// <summary>
    /// The section is the hub of the other types here: its getters return member, permission and
    /// index collections, child sections through Details, and related sections through Parent and
    /// RelationMember. Each getter is a separate COM call that returns a fresh managed wrapper, so
    /// two reads may give different wrapper instances for the same COM object.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("B8B66A3D-3583-4A32-AEBA-939D839BECBD")]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    public class ISectionClass : global::EvmeVio._ISection, global::EvmeVio.ISection
    {
        // Methods
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(0x60030014)]
        public virtual extern bool IsCustomized();
        /// <summary>
        /// Area, like the following getters, is read-only. Enum values cross as their underlying
        /// integers.
        /// </summary>
        public virtual extern global::EvmeVio.SectionArea Area { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IDataSet DataSet { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMembers Members { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Name { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IPermissions Permissions { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IMember RelationMember { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISections Details { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.IIndexes Indexes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern global::EvmeVio.ISection Parent { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Omitting Open passes false here, while IMemberClass.SubSection defaults its flag to
        /// true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] public virtual extern global::EvmeVio.ISection SubSection(bool Open = false);
    }

    /// <summary>
    /// Both methods take a section interface pointer and return nothing. Any link between the
    /// handler and the section is held inside the COM object, not in managed fields.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.ClassInterface((short)0)]
    [global::System.Runtime.InteropServices.Guid("CAA4F2E3-0056-40F3-B8A2-CFA3B0790FE1")]
    public class ISectionEventHandlerClass : global::EvmeVio._ISectionEventHandler, global::EvmeVio.ISectionEventHandler
    {
        // Methods
        [global::System.Runtime.InteropServices.DispId(0x60030001)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Attach([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);

        /// <summary>
        /// Receives the same kind of section argument as Attach. Any effect shows only through the
        /// section or the handler's COM state afterwards.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0x60030002)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InitializeData([global::System.Runtime.InteropServices.In][global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)] global::EvmeVio.ISection Section);
    }
}
