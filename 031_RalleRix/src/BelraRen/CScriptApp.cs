/*
 * Declares the COM-imported CScriptApp interface; its CoClass attribute makes `new CScriptApp()`
 * create CScriptAppClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CScriptAppClass))]
    [Guid("09010546-ED4B-4F6E-A247-9F504291CFE7")]
    [ComImport]
    public interface CScriptApp : BelraRen._CScriptApp
    {
    }
}
