/*
 * Lets new ISyncMultiStepAction() create ISyncMultiStepActionClass; every member is inherited from
 * _ISyncMultiStepAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(ISyncMultiStepActionClass))]
    [Guid("C7931651-6E50-46EF-9710-0A93505439C8")]
    [ComImport]
    public interface ISyncMultiStepAction : _ISyncMultiStepAction
    {
    }
}
