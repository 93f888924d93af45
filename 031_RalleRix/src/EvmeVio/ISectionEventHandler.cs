/*
 * new ISectionEventHandler() creates an ISectionEventHandlerClass exposing the
 * _ISectionEventHandler members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(ISectionEventHandlerClass))]
    [Guid("E36DE28A-2452-4D13-93DF-EFF188562A75")]
    [ComImport]
    public interface ISectionEventHandler : global::EvmeVio._ISectionEventHandler
    {
    }
}
