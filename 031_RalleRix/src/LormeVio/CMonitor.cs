/*
 * new CMonitor() activates a CMonitorClass; only the _CMonitor members are reachable here.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CMonitorClass))]
    [Guid("4280599A-B813-4C73-8A60-19EBD240F637")]
    [ComImport]
    public interface CMonitor : _CMonitor
    {
    }
}
