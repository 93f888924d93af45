/*
 * new ISQLExpression() creates an ISQLExpressionClass; all its members come from _ISQLExpression.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(ISQLExpressionClass))]
    [Guid("224FCC5D-1DB3-44F0-8210-CAA08EE69073")]
    [ComImport]
    public interface ISQLExpression : global::EvmeVio._ISQLExpression
    {
    }
}
