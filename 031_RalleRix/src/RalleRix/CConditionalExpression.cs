/*
 * Makes new CConditionalExpression() create a CConditionalExpressionClass, usable as its own
 * interface, as XML-serializable and as an EvmeVio._IConditionalExpression.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CConditionalExpressionClass))]
    [Guid("60E6D84B-9285-5109-A005-ADE321FE0FC2")]
    [ComImport]
    public interface CConditionalExpression : _CConditionalExpression, LormeVio._IXMLSerializable, EvmeVio._IConditionalExpression
    {
    }
}
