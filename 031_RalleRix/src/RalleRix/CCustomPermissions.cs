/*
 * Enumerable COM interface over _CCustomPermissions; the CoClass attribute lets new
 * CCustomPermissions() create a CCustomPermissionsClass for use in foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CCustomPermissionsClass))]
    [Guid("1E420257-E790-4753-903E-E5BBAF9A73FB")]
    [ComImport]
    public interface CCustomPermissions : _CCustomPermissions, IEnumerable
    {
    }
}
