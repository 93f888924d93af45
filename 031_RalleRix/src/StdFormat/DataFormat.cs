/*
 * IDispatch-only COM interface that just inherits IStdDataFormatDisp, so its calls go late-bound
 * through DispIds.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace StdFormat
{
    [ComImport, Guid("8EE73A35-22A7-5F48-A5C8-EB5087085593"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DataFormat : IStdDataFormatDisp
    {
    }
}
