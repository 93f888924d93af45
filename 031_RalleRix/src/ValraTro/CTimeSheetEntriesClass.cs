/*
 * Wraps a COM collection of time-sheet entries. Entries can be reached by a VARIANT key,
 * enumerated with foreach, summed, and written to or read from MSXML DOM elements. All members are
 * extern, and their behavior lives in the registered component.
 */
namespace ValraTro
{
    using LormeVio;
    using MSXML2;
    using System;
    using System.Collections;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// IEnumerable is implemented so that foreach works through the GetEnumerator stub below.
    /// </summary>
    [TypeLibType((short) 2), ComImport, Guid("D6A5E99C-F304-416E-ABC1-6AD77A52C6B9"), ClassInterface((short) 0)]
    public class CTimeSheetEntriesClass : _CTimeSheetEntries, CTimeSheetEntries, _IXMLSerializable, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        public virtual extern void Add([Out, MarshalAs(UnmanagedType.Interface), In] ref CTimeSheetEntry TimeSheetEntry);
        /// <summary>
        /// The key crosses as a VARIANT by reference. A boxed value of whatever type the component
        /// accepts is sent, and the component may write back to it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030006)]
        public virtual extern void Remove([MarshalAs(UnmanagedType.Struct), In, Out] ref object vntIndexKey);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        [DispId(0x68030000), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern CTimeSheetEntry get_Item([Out, MarshalAs(UnmanagedType.Struct), In] ref object vntIndexKey);
        /// <summary>
        /// DISPID -4 is DISPID_NEWENUM. The custom marshaler adapts the component's IEnumVARIANT
        /// into a .NET IEnumerator, which is what foreach consumes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Returns a double, whereas each entry's TotalDuration returns a currency decimal.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030008)]
        public virtual extern double TimeTotal();
        /// <summary>
        /// Takes only an int index, while get_Item and Remove accept a VARIANT key.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030009)]
        public virtual extern bool Exists([In] int Index);
        /// <summary>
        /// This method carries no DispId and is bound through the _IXMLSerializable interface. The
        /// element is passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IXMLDOMElement XMLSerialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize([Out, In, MarshalAs(UnmanagedType.Interface)] ref IXMLDOMElement Element);
    }
}
