/*
 * Combines the _CControlEvents members and the __CControlEvents_Event events in one interface.
 * CoClass lets C# code write new CControlEvents() to create a CControlEventsClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(global::Tordezo.Stubs.Framework.CControlEventsClass))]
    [Guid("1511DBB5-7691-4AF1-A941-EBEA44304FE0")]
    [ComImport]
    public interface CControlEvents : _CControlEvents, __CControlEvents_Event
    {
    }
}
