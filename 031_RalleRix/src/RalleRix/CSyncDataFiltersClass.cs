/*
 * Wraps a COM object that yields data-filter criteria. Initialize takes an integer id and an
 * optional connection, and GetCriteria returns criteria text for a given ISection as a BSTR.
 */
using SysaFen;
using EvmeVio;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace RalleRix
{
    [ComImport]
    [Guid("F306AF68-5F33-47EA-993C-238419A9B05D")]
    [TypeLibType(2)]
    [ClassInterface(ClassInterfaceType.None)]
    public class CSyncDataFiltersClass : _CSyncDataFilters, CSyncDataFilters
    {
        /// <summary>
        /// IDispatchConstant marks the optional Connection's default as a dispatch constant, so
        /// callers can leave the connection out.
        /// </summary>
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Initialize([In] int ID, [In][Optional][MarshalAs(UnmanagedType.Interface)][IDispatchConstant] CConnection Connection);

        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCriteria([In][MarshalAs(UnmanagedType.Interface)] ISection Section);
    }
}
