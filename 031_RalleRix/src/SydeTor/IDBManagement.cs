/*
 * CoClass-backed interface: `new IDBManagement()` creates an IDBManagementClass exposing the
 * members of _IDBManagement.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace SydeTor
{
    [CoClass(typeof(IDBManagementClass))]
    [Guid("D3813BED-8573-4847-859B-86B562E18FED")]
    [ComImport]
    public interface IDBManagement : _IDBManagement
    {
    }
}
