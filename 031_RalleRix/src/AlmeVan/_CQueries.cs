/*
 * Declares a dual COM interface that works as a factory: each method asks the COM object for a
 * helper object and returns it wrapped as a runtime callable wrapper. The helper types, including
 * CProjectHelper and CSupplierHelper, are other COM types. Nothing here keeps state, and a caller
 * can request several helpers independently of one another.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;

namespace AlmeVan
{
    /// <summary>
    /// Slot order matters here as in the other interfaces. A new factory method belongs after
    /// GetNewTaxHelper so the existing members keep their vtable positions.
    /// </summary>
    [ComImport]
    [TypeLibType(4304)]
    [Guid("A5BF1293-9FA0-4A77-868C-805674199A1B")]
    public interface _CQueries
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809351)]
        CInventoryHelper GetNewInventoryHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809352)]
        CGeneralLedgerHelper GetNewGeneralLedgerHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809353)]
        CCustomerHelper GetNewCustomerHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809354)]
        CSupplierHelper GetNewSupplierHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809355)]
        CProjectHelper GetNewProjectHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809356)]
        CEmployeeHelper GetNewEmployeeHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809357)]
        CTrxRecHelper GetNewTrxRecHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809358)]
        CTermHelper GetNewTermHelper();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809359)]
        CTaxHelper GetNewTaxHelper();
    }
}
