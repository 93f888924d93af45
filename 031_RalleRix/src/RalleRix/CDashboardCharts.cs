/*
 * Enumerable COM interface over _CDashboardCharts; through its CoClass attribute, new
 * CDashboardCharts() creates a CDashboardChartsClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace RalleRix
{
    [CoClass(typeof(CDashboardChartsClass))]
    [Guid("D9FE8880-8619-4B4A-ABBD-FABA4E87DA12")]
    [ComImport]
    public interface CDashboardCharts : _CDashboardCharts, IEnumerable
    {
    }
}
