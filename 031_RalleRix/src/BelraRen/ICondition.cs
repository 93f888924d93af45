/*
 * Declares the COM-imported ICondition interface over _ICondition; its CoClass attribute makes
 * `new ICondition()` create IConditionClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(IConditionClass))]
    [Guid("6241C3A3-FF4C-4919-9CCB-752DB1ACFE30")]
    [ComImport]
    public interface ICondition : _ICondition
    {
    }
}
