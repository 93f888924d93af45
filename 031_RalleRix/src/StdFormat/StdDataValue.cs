/*
 * CoClass-backed interface: `new StdDataValue()` creates a StdDataValueClass exposing
 * IStdDataValueDisp.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace StdFormat
{
    [CoClass(typeof(StdDataValueClass))]
    [Guid("82AC5EDF-2055-51B7-B2B2-C344B704D313")]
    [ComImport]
    public interface StdDataValue : IStdDataValueDisp
    {
    }
}
