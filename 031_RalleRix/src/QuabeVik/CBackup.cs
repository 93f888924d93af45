/*
 * Lets new CBackup() create CBackupClass and offers both its _CBackup calls and the
 * __CBackup_Event events on one type.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ADODB;

namespace QuabeVik
{
    [CoClass(typeof(CBackupClass))]
    [Guid("E53B8124-362C-4569-A8DC-E4147D944BD4")]
    [ComImport]
    public interface CBackup : _CBackup, __CBackup_Event
    {
    }
}
