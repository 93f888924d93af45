/*
 * CoClass-backed interface: `new CRecentDatabase()` creates a CRecentDatabaseClass with
 * _CRecentDatabase and XML serialization.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace SydeTor
{
    [CoClass(typeof(CRecentDatabaseClass))]
    [Guid("9C77F5F2-134D-5800-9F9B-E7453006504E")]
    [ComImport]
    public interface CRecentDatabase : _CRecentDatabase, _IXMLSerializable
    {
    }
}
