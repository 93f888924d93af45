/*
 * Lets new CNetworking() create a CNetworkingClass and use it through the _CNetworking interface.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CNetworkingClass))]
    [Guid("40957B5F-26EF-4601-A8DD-8A117DEE8194")]
    [ComImport]
    public interface CNetworking : _CNetworking
    {
    }
}
