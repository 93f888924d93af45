/*
 * CoClass-backed interface: `new StdDataFormat()` creates a StdDataFormatClass carrying both its
 * IDispatch members and three events.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace StdFormat
{
    [CoClass(typeof(StdDataFormatClass))]
    [Guid("A272C745-16BF-55DA-BCE9-BE8CBCC4D06E")]
    [ComImport]
    public interface StdDataFormat : IStdDataFormatDisp, IStdDataFormatEvents_Event
    {
    }
}
