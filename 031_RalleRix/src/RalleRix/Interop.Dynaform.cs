/*
 * Declares managed wrappers for COM classes so .NET code can create and call them. Each class
 * carries its COM class GUID, and its extern members have no managed body, so the runtime forwards
 * every call to the COM object. An info object hands out a data object through GetDataObject. A
 * collection class holds such data objects and offers Count, an indexer, Add, Remove, Clear and
 * two sorts. A data source class builds items from an integer and a string. Both collection
 * classes enumerate through a COM enumerator that is converted to a .NET IEnumerator, so foreach
 * works over them.
 */
namespace RalleRix
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// FCanCreate with ClassInterfaceType.None means new activates the COM class by this GUID and
    /// only the listed interfaces are exposed, with no generated class interface.
    /// </summary>
    [ComImport, Guid("90C428CC-5858-402C-81C8-3F615F20EB72"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class CDataObjectInfoClass : _CDataObjectInfo, CDataObjectInfo
    {
        /// <summary>
        /// The returned interface pointer arrives as a CDataObject wrapper, and the DispId maps the
        /// method for late-bound callers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CDataObject GetDataObject();
        public virtual extern string ID { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        public virtual extern string Description { [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }

    [ComImport, Guid("0756F344-B4C9-48DE-B57D-CE5BAB442A79"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CDataObjectsClass : _CDataObjects, CDataObjects, IEnumerable
    {
        public virtual extern int Count { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The index is typed object, so it crosses as a VARIANT; which kinds of value it accepts
        /// is decided by the COM collection.
        /// </summary>
        public virtual extern global::RalleRix.CDataObject this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        public virtual extern void Add([In, MarshalAs(UnmanagedType.Interface)] CDataObject DataObject);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        public virtual extern void Clear();
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM, and the custom marshaler turns the returned
        /// IEnumVARIANT into an IEnumerator, which is what lets foreach walk the collection.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        public virtual extern void Sort();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030007)]
        public virtual extern void SortByKey();
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("3D090621-FCD1-4006-9D54-500956897703"), ClassInterface(ClassInterfaceType.None)]
    public class CDataSourceClass : _CDataSource, CDataSource, EvmeVio._IDataSource
    {
        /// <summary>
        /// The string is marshaled as a BSTR, and the new item comes back as an IDataSourceItem
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern EvmeVio.IDataSourceItem AddDataSource([In] int ID, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Sort();
    }
}
