/*
 * new IIndex() creates an IIndexClass whose members come from _IIndex.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IIndexClass))]
    [Guid("F1282603-8781-48EF-9CB8-6867C9FE0A87")]
    [ComImport]
    public interface IIndex : global::EvmeVio._IIndex
    {
    }
}
