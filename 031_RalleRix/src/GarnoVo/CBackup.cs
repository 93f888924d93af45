/*
 * new CBackup() creates a CBackupClass; it is also an _IAction, _IXMLSerializable and _IContext.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(CBackupClass))]
    [Guid("B793C014-BC02-5507-927F-6C341703B86F")]
    [ComImport]
    public interface CBackup : _CBackup, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }
}
