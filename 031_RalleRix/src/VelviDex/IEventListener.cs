/*
 * Names _IEventListener under its own COM GUID, and new IEventListener() creates an
 * IEventListenerClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace VelviDex
{
    [CoClass(typeof(IEventListenerClass))]
    [Guid("88D3FDAD-DF4E-47C3-9B64-9C8ACB2D8DC7")]
    [ComImport]
    public interface IEventListener : _IEventListener
    {
    }
}
