/*
 * Constructing CMonitors creates a CMonitorsClass, exposing the inherited _CMonitors members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CMonitorsClass))]
    [Guid("446EE24F-3CA6-428A-8327-093DF81321DB")]
    [ComImport]
    public interface CMonitors : _CMonitors
    {
    }
}
