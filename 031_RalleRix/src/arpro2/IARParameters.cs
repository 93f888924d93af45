/*
 * Declares an empty COM interface that is bound through IDispatch and identified only by its GUID.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace arpro2
{
    [ComImport, Guid("489AFABE-DD69-5866-8A97-B1B8398CB521"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IARParameters
    {
    }
}
