/*
 * CoClass-backed interface: `new StdDataFormats()` creates a StdDataFormatsClass, and its
 * IEnumerable base lets foreach walk it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace StdFormat
{
    [CoClass(typeof(StdDataFormatsClass))]
    [Guid("450C5E4E-BF7E-5C3F-B881-FA531423D80E")]
    [ComImport]
    public interface StdDataFormats : System.Collections.IEnumerable, IStdDataFormatsDisp
    {
    }
}
