/*
 * COM interface joining _CStatistics with _ISyncMultiStepAction; new CStatistics() creates a
 * CStatisticsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace RalleRix
{
    [CoClass(typeof(CStatisticsClass))]
    [Guid("5BFEDBE0-9D3C-45CF-B533-EE2B27E43D3A")]
    [ComImport]
    public interface CStatistics : _CStatistics, _ISyncMultiStepAction
    {
    }
}
