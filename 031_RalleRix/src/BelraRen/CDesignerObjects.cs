/*
 * Declares the COM-imported CDesignerObjects collection interface; inheriting IEnumerable lets
 * foreach iterate it.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;

namespace BelraRen
{
    [CoClass(typeof(CDesignerObjectsClass))]
    [Guid("E2D67C17-4D00-44FA-A1B9-E78A0B0AE78F")]
    [ComImport]
    public interface CDesignerObjects : _CDesignerObjects, IEnumerable
    {
    }
}
