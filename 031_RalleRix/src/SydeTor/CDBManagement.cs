/*
 * CoClass-backed interface whose `new CDBManagement()` creates the global-qualified
 * CDBManagementClass from another namespace.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace SydeTor
{
    [CoClass(typeof(global::Tordezo.Stubs.Framework.CDBManagementClass))]
    [Guid("EFD9270F-9614-4A88-A92E-5D761EFE1CE5")]
    [ComImport]
    public interface CDBManagement : _CDBManagement
    {
    }
}
