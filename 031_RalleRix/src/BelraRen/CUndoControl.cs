/*
 * Declares the COM-imported CUndoControl interface over _CUndoControl and _IUndo; its CoClass
 * attribute makes `new` create CUndoControlClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace BelraRen
{
    [CoClass(typeof(CUndoControlClass))]
    [Guid("0CB99CB9-0935-5B28-BA50-80E9FCEF2279")]
    [ComImport]
    public interface CUndoControl : _CUndoControl, _IUndo
    {
    }
}
