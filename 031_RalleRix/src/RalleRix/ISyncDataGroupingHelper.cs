/*
 * Lets new ISyncDataGroupingHelper() create ISyncDataGroupingHelperClass; every member comes from
 * _ISyncDataGroupingHelper.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISyncDataGroupingHelperClass))]
    [Guid("9D1AAD8C-E9E8-4692-9E2E-7FB18CAE215E")]
    [ComImport]
    public interface ISyncDataGroupingHelper : _ISyncDataGroupingHelper
    {
    }
}
