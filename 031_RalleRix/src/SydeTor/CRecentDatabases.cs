/*
 * CoClass-backed interface: `new CRecentDatabases()` creates a CRecentDatabasesClass with XML
 * serialization, and IEnumerable lets foreach walk it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;
using System.Collections;

namespace SydeTor
{
    [CoClass(typeof(CRecentDatabasesClass))]
    [Guid("BAD36B06-CBFC-4DDD-8717-73E8278073B6")]
    [ComImport]
    public interface CRecentDatabases : _CRecentDatabases, _IXMLSerializable, IEnumerable
    {
    }
}
