/*
 * Declares a dual COM interface whose two methods return SysaFen recordsets for a project id.
 * Calls go through runtime interop to the COM object, and each recordset the caller receives is a
 * COM object it is responsible for releasing.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using SysaFen;

namespace AlmeVan
{
    [ComImport]
    [TypeLibType(4304)]
    [Guid("B876C1F5-6A70-48C3-99A3-3089BC013237")]
    public interface _CProjectQueries
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809346)]
        CRecordset OpenProjectHoursTransactions([In] int ExProjId, [In] DateTime DateFrom, [In] DateTime DateTo);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1610809347)]
        CRecordset ProjectActivityHasTransactions([In] int ExProjId, [In][Out][Optional] ref int ExActivityId);
    }
}
