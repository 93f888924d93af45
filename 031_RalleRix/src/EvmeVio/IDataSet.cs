/*
 * new IDataSet() creates an IDataSetClass; members come from _IDataSet.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IDataSetClass))]
    [Guid("0B21F7D4-409A-40E8-A965-78A8A7AC10A1")]
    [ComImport]
    public interface IDataSet : _IDataSet
    {
    }
}
