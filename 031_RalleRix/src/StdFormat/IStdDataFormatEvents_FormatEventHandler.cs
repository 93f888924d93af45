/*
 * Callback for the Format event, taking the StdDataValue as a COM interface.
 */
using System.Runtime.InteropServices;
using StdFormat;

namespace StdFormat
{
    [ComVisible(false)]
    public delegate void IStdDataFormatEvents_FormatEventHandler([MarshalAs(UnmanagedType.Interface), In] StdDataValue DataValue);
}
