/*
 * Writing new CSegmentDefRules() creates a CSegmentDefRulesClass and returns it through this
 * interface, which adds no members beyond _CSegmentDefRules.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using EvmeVio;
using VBA;

namespace ValraTro
{
    [CoClass(typeof(CSegmentDefRulesClass))]
    [Guid("BCBF8FCE-5FC8-4662-8880-EF43084812BC")]
    [ComImport]
    public interface CSegmentDefRules : _CSegmentDefRules
    {
    }
}
