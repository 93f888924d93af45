/*
 * Forwards calls to a COM collection of CPeriod objects: Add, Remove and Clear take a period, an
 * index or nothing, GetEnumerator lets foreach walk it, and AutoGeneratePeriods takes a date range
 * and a count.
 */
using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("CFFDD947-4E7C-4301-824B-CC379575A7E4")]
    [TypeLibTypeAttribute(((short)(2)))]
    [ComImportAttribute()]
    public class CPeriodsClass : _CPeriods, CPeriods, IEnumerable
    {
        [DispIdAttribute(1610809346)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In()] [MarshalAs(UnmanagedType.Interface)] ValraTro.CPeriod Period);

        /// <summary>
        /// Index is a VARIANT, so a number or another key type can be passed; the COM side decides
        /// which it accepts.
        /// </summary>
        [DispIdAttribute(1610809347)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In()] [MarshalAs(UnmanagedType.Struct)] object Index);

        /// <summary>
        /// DispId -4 marks the COM new-enum member; the custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator so foreach works.
        /// </summary>
        [DispIdAttribute(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern IEnumerator GetEnumerator();

        [DispIdAttribute(1610809350)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();

        /// <summary>
        /// PeriodsCount is a short, so values above 32767 don't fit; both dates marshal as OLE
        /// Automation DATE values.
        /// </summary>
        [DispIdAttribute(1610809351)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool AutoGeneratePeriods([In()] System.DateTime StartingDate, [In()] System.DateTime EndingDate, [In()] short PeriodsCount);
    }
}
