/*
 * new IConditionalExpression() creates an IConditionalExpressionClass exposing the members of
 * _IConditionalExpression.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IConditionalExpressionClass))]
    [Guid("76E84029-DE10-48B9-9438-58011BCE2D6F")]
    [ComImport]
    public interface IConditionalExpression : _IConditionalExpression
    {
    }
}
