/*
 * Shares its GUID with _CUpdateSystemTasks and adds LormeVio._ISyncAction; new creates a
 * CUpdateSystemTasksClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CUpdateSystemTasksClass))]
    [Guid("6783DE47-DF96-55B6-AE3C-6947A1828989")]
    [ComImport]
    public interface CUpdateSystemTasks : _CUpdateSystemTasks, LormeVio._ISyncAction
    {
    }
}
