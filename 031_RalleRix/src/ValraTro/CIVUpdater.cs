/*
 * Writing new CIVUpdater() creates a CIVUpdaterClass that combines _CIVUpdater with
 * RalleRix._ISyncMultiStepAction and EvmeVio._ICancellableAction, so it can be driven through any
 * of the three.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace ValraTro
{
    [CoClass(typeof(CIVUpdaterClass))]
    [Guid("61D427C2-4236-4C4C-868B-7791875BE339")]
    [ComImport]
    public interface CIVUpdater : _CIVUpdater, RalleRix._ISyncMultiStepAction, EvmeVio._ICancellableAction
    {
    }
}
