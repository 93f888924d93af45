/*
 * Declares a COM coclass for a collection whose calls all run in the COM server. Items enter
 * through Add, which builds one from DBMS, server and database, or through AddRecentDatabase,
 * which takes a finished CRecentDatabase. Load, LoadDocument and Save move the collection to and
 * from XML, and the marshaled enumerator lets foreach walk it.
 */
namespace SydeTor
{
    using LormeVio;
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Class CRecentDatabasesClass. This class cannot be inherited.
    /// </summary>
    [Guid("49E5B4B1-4A1A-40F4-ACD8-83976597ED63")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CRecentDatabasesClass : _CRecentDatabases, CRecentDatabases, _IXMLSerializable, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the COM new-enum member. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator for foreach, and TypeLibFunc 0x40 hides the member in
        /// type-library browsers.
        /// </summary>
        [TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalCookie="", MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        extern public virtual IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080005)]
        extern public virtual void Add([In] SysaFen.DBMSEnum @DBMS, [In, MarshalAs(UnmanagedType.BStr)] string @Server, [In, MarshalAs(UnmanagedType.BStr)] string @Database);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080006)]
        extern public virtual void AddRecentDatabase([In, MarshalAs(UnmanagedType.Interface)] CRecentDatabase @RecentDatabase);
        /// <summary>
        /// Reads from an MSXML document that is already parsed rather than from a file name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080007)]
        extern public virtual bool LoadDocument([In, MarshalAs(UnmanagedType.Interface)] MSXML2.IXMLDOMDocument2 @Document);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080008)]
        extern public virtual bool Load([In, MarshalAs(UnmanagedType.BStr)] string @FileName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60080009)]
        extern public virtual bool Save([In, MarshalAs(UnmanagedType.BStr)] string @FileName);
        /// <summary>
        /// Index is marshaled as a VARIANT, so the COM object decides which kinds of index it
        /// accepts; it is ref, so the caller's value may change.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6008000A)]
        extern public virtual void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Takes the same VARIANT index as Remove.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x6008000B)]
        extern public virtual bool Exists([In, Out, MarshalAs(UnmanagedType.Struct)] ref object Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern public virtual MSXML2.IXMLDOMElement XMLSerialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern public virtual void XMLDeserialize([In, Out, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
    }
}
