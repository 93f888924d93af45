/*
 * new IDataSource() creates an IDataSourceClass, enumerable with foreach and carrying the
 * _IDataSource members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IDataSourceClass))]
    [Guid("44B0B320-BEB7-4D31-8AAA-9F359D077683")]
    [ComImport]
    public interface IDataSource : _IDataSource, IEnumerable
    {
    }
}
