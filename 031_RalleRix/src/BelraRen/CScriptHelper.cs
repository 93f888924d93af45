/*
 * Declares the COM-imported CScriptHelper interface over _CScriptHelper and EvmeVio._IContext; its
 * CoClass attribute makes `new` create CScriptHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CScriptHelperClass))]
    [Guid("143CB9F5-ED63-5261-9144-EDDEF0917FC4")]
    [ComImport]
    public interface CScriptHelper : _CScriptHelper, EvmeVio._IContext
    {
    }
}
