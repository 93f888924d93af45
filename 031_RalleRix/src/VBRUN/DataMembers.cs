/*
 * A COM collection that is reached only through IDispatch calls; foreach walks it through
 * IEnumerable, which interop maps to COM's _NewEnum.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VBRUN
{
    [ComImport, Guid("9E58692C-BF74-5B9B-A8A1-19CAFC166FC8"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface DataMembers : IEnumerable
    {
    }
}
