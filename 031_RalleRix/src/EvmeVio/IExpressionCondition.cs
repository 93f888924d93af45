/*
 * new IExpressionCondition() creates an IExpressionConditionClass with the _IExpressionCondition
 * members.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace EvmeVio
{
    [CoClass(typeof(IExpressionConditionClass))]
    [Guid("972C1FDB-EF3C-45F0-8FE5-9EA570CF6989")]
    [ComImport]
    public interface IExpressionCondition : _IExpressionCondition
    {
    }
}
