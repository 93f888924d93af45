/*
 * Wraps a COM collection class: members are added, removed and cleared through extern calls to the
 * COM object, and the collection can be walked with foreach.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace GarnoVo
{
    /// <summary>
    /// Unlike the other classes shown, this class has no FCanCreate type-library flag.
    /// </summary>
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("3ACE163D-3D4E-412F-B308-8F73446C2CAD")]
    public class CRecordMembersClass : _CRecordMembers, CRecordMembers, LormeVio._IXMLSerializable, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern void Add(
            [In][MarshalAs(UnmanagedType.Interface)] 
            CRecordMember Member);
        
        /// <summary>
        /// Index is marshalled as a VARIANT, so it reaches the COM side without a fixed managed
        /// type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void Remove(
            [In][MarshalAs(UnmanagedType.Struct)] 
            object Index);
        
        /// <summary>
        /// DispId -4 marks the COM enumerator member. The custom marshaler turns the COM enumerator
        /// it returns into an IEnumerator, and that is what lets foreach work over the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern MSXML2.IXMLDOMElement XMLSerialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void XMLDeserialize(
            [In][Out][MarshalAs(UnmanagedType.Interface)] 
            ref MSXML2.IXMLDOMElement Element);
    }
}
