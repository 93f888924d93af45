/*
 * new IValue() creates an IValueClass exposing the _IValue members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IValueClass))]
    [Guid("09BA072C-E87D-4DD8-9BAF-69D34B6ADD11")]
    [ComImport]
    public interface IValue : EvmeVio._IValue
    {
    }
}
