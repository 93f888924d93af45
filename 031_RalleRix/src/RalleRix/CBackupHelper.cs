/*
 * Makes new CBackupHelper() create a CBackupHelperClass, reachable through _CBackupHelper and the
 * three sync-action interfaces it inherits.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CBackupHelperClass))]
    [Guid("5DA9EEC3-E465-497A-A15C-3BA94D6F962D")]
    [ComImport]
    public interface CBackupHelper : _CBackupHelper, _ISyncMultiStepActionEx, LormeVio._ISyncAction, _ISyncMultiStepAction
    {
    }
}
