/*
 * Lets new ISyncActionProvider() create ISyncActionProviderClass, with every member inherited from
 * _ISyncActionProvider.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISyncActionProviderClass))]
    [Guid("846E1DCC-54D2-4E30-BFF8-EE1772443465")]
    [ComImport]
    public interface ISyncActionProvider : _ISyncActionProvider
    {
    }
}
