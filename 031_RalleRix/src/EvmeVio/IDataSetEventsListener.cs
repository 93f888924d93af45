/*
 * new IDataSetEventsListener() creates an IDataSetEventsListenerClass exposing the
 * _IDataSetEventsListener members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IDataSetEventsListenerClass))]
    [Guid("1476A9F3-B6A6-4AFD-BB91-0E2D920ABFD7")]
    [ComImport]
    public interface IDataSetEventsListener : _IDataSetEventsListener
    {
    }
}
