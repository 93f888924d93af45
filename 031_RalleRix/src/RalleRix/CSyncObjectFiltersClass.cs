/*
 * Wraps a COM object for object-level sync filters. Initialize takes an id and an optional
 * connection. Selected and ResendAll each answer with a bool for one object GUID. ResetResendAll
 * works on a relation id with its own optional connection.
 */
using SysaFen;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("E52EE665-3FBC-4A06-BD0E-C8B700066997")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncObjectFiltersClass : _CSyncObjectFilters, CSyncObjectFilters
    {
        /// <summary>
        /// Unlike the data-filter Initialize, this Connection parameter carries no
        /// IDispatchConstant attribute.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Initialize([In] int ID, [In][Optional][MarshalAs(UnmanagedType.Interface)] CConnection Connection);

        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool Selected([In][MarshalAs(UnmanagedType.BStr)] string ObjectGuid);

        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ResendAll([In][MarshalAs(UnmanagedType.BStr)] string ObjectGuid);

        /// <summary>
        /// ResetResendAll returns nothing, so the caller gets no success flag from it.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ResetResendAll([In] int RelationId, [In][Optional][MarshalAs(UnmanagedType.Interface)] CConnection Connection);
    }
}
