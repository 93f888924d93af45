/*
 * new IConditionalExpressions() creates an IConditionalExpressionsClass; foreach works through its
 * IEnumerable base.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IConditionalExpressionsClass))]
    [Guid("28CF8874-8B0D-4599-8B2C-092DA32EE051")]
    [ComImport]
    public interface IConditionalExpressions : _IConditionalExpressions, IEnumerable
    {
    }
}
