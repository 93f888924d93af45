/*
 * CoClass-backed interface joining _CDBSQLServer and _IDBManagement; `new CDBSQLServer()` creates
 * a CDBSQLServerClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    [CoClass(typeof(CDBSQLServerClass))]
    [Guid("621E4D60-DFA0-46E0-BA55-9394794A46D3")]
    [ComImport]
    public interface CDBSQLServer : _CDBSQLServer, _IDBManagement
    {
    }
}
