/*
 * Names _IEventSource under its own COM GUID, and new IEventSource() creates an IEventSourceClass
 * object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(IEventSourceClass))]
    [Guid("094B18D2-BEC4-4CCE-B4E2-D0B451494942")]
    [ComImport]
    public interface IEventSource : _IEventSource
    {
    }
}
