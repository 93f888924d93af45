/*
 * Wraps a COM collection of the data objects above as a creatable .NET class. Items are reached by
 * an object-typed index through the indexer, checked with Exists, and walked with foreach via the
 * enumerator. Save and the installed-state check act on the COM side.
 */
namespace ValraTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Collections;

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C26A743D-8F5B-4CBA-B848-F7D28781766C")]
    [ComImport()]
    public class CDataObjOutlooksClass : _CDataObjOutlooks, CDataObjOutlooks, System.Collections.IEnumerable {

            /// <summary>
            /// DispId -4 is the standard COM new-enum id. The custom marshaler turns the returned
            /// IEnumVARIANT into a managed IEnumerator, so foreach works on this class.
            /// </summary>
            [DispId(-4)]
            [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, " +
                "Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern System.Collections.IEnumerator GetEnumerator();

            /// <summary>
            /// Index is marshalled as a VARIANT, so a number or a string can be passed.
            /// </summary>
            [DispId(0x60030002)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern bool Exists(
                [In()] 
                [MarshalAs(UnmanagedType.Struct)] 
                object Index);

            [DispId(0x60030005)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void Save();

            [DispId(0x60030006)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            public virtual extern void CheckAndSetObjectsIsInstalled();
        /// <summary>
        /// The indexer takes the same VARIANT-marshalled Index as Exists and returns the COM
        /// interface for the item.
        /// </summary>
        public virtual extern global::ValraTro.CDataObjOutlook this[object Index] { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
    }
}
