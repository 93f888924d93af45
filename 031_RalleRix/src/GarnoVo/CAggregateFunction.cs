/*
 * new CAggregateFunction() creates a CAggregateFunctionClass, passable as an _IExpression and as
 * _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CAggregateFunctionClass))]
    [Guid("2DB04667-F024-5BD6-BF7C-50538E62D81B")]
    [ComImport]
    public interface CAggregateFunction : _CAggregateFunction, EvmeVio._IExpression, LormeVio._IXMLSerializable
    {
    }
}
