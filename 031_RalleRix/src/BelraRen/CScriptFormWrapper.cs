/*
 * Declares the COM-imported CScriptFormWrapper interface; its CoClass attribute makes `new
 * CScriptFormWrapper()` create CScriptFormWrapperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CScriptFormWrapperClass))]
    [Guid("ECF9B1D3-5FA8-4FFC-987E-2BBE839F1BC9")]
    [ComImport]
    public interface CScriptFormWrapper : BelraRen._CScriptFormWrapper
    {
    }
}
