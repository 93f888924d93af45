/*
 * CoClass-backed interface joining _CDBAccess and _IDBManagement; `new CDBAccess()` creates a
 * CDBAccessClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    [CoClass(typeof(CDBAccessClass))]
    [Guid("4DB94AAF-44A2-5D09-A536-EDD27E7E9CE8")]
    [ComImport]
    public interface CDBAccess : _CDBAccess, _IDBManagement
    {
    }
}
