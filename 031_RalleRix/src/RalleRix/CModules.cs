/*
 * Enumerable COM interface joining _CModules with _ISyncMultiStepAction; the CoClass attribute
 * makes new CModules() create a CModulesClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CModulesClass))]
    [Guid("94FABDD3-CD22-4A72-B10F-14575DA47508")]
    [ComImport]
    public interface CModules : _CModules, _ISyncMultiStepAction, System.Collections.IEnumerable
    {
    }
}
