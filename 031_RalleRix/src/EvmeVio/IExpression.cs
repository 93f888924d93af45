/*
 * new IExpression() creates an IExpressionClass; CAggregateFunction also inherits _IExpression.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IExpressionClass))]
    [Guid("80599F7D-12C6-49A2-A8FD-CC4EB83ED184")]
    [ComImport]
    public interface IExpression : _IExpression
    {
    }
}
