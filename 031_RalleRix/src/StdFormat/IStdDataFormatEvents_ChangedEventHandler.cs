/*
 * Callback with no arguments, matching the Changed event of IStdDataFormatEvents.
 */
using System.Runtime.InteropServices;
using StdFormat;

namespace StdFormat
{
    [ComVisible(false)]
    public delegate void IStdDataFormatEvents_ChangedEventHandler();
}
