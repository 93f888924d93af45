/*
 * Wraps a COM coclass for a collection of CParameter objects. It can be filled from a parameter
 * object, from a name and value, or from a TLI.Parameters collection through Load. It can then be
 * enumerated, indexed, or written to and read from XML. Every member is extern, so the items live
 * in the COM object.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace LormeVio
{
    /// <summary>
    /// IEnumerable is listed so that foreach works through the GetEnumerator member below.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("2ED9B494-BB93-4316-988A-9B9062924AE1"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class CParametersClass : _CParameters, CParameters, _IXMLSerializable, IEnumerable
    {
        // Methods
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface), In] CParameter Parameter);
        /// <summary>
        /// Value is marshalled as a VARIANT, so any value convertible to one is accepted. Unlike
        /// Add, no CParameter object is passed in here.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddParameter([MarshalAs(UnmanagedType.BStr), In] string Name, [MarshalAs(UnmanagedType.Struct), In] object Value);
        /// <summary>
        /// DispId -4 marks this as the COM enumerator member, and the custom marshaler turns the
        /// returned IEnumVARIANT into an IEnumerator, which is what lets foreach walk the
        /// collection. TypeLibFunc 0x40 hides it from type-library browsers.
        /// </summary>
        [DispId(-4), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Params is ref, so the caller's variable may be replaced by the COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        public virtual extern void Load([In, Out, MarshalAs(UnmanagedType.Interface)] ref TLI.Parameters Params);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// Key is a VARIANT passed by value, unlike CMenuItems.Remove, whose Index is passed by
        /// ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] object Key);
        /// <summary>
        /// Element is ref, matching XMLSerialize above; neither method has a DispId, because both
        /// implement _IXMLSerializable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void XMLDeserialize([MarshalAs(UnmanagedType.Interface), Out, In] ref MSXML2.IXMLDOMElement Element);
        /// <summary>
        /// DispId 0 makes this the default member, so COM clients can index the collection without
        /// naming it. Only a getter is declared, so items cannot be replaced by index.
        /// </summary>
        [DispId(0)]
        public virtual extern CParameter this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
