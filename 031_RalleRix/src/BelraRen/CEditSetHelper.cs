/*
 * Declares the COM-imported CEditSetHelper interface over _CEditSetHelper and
 * LormeVio._ISyncAction; its CoClass attribute makes `new` create CEditSetHelperClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace BelraRen
{
    [CoClass(typeof(CEditSetHelperClass))]
    [Guid("DF281B52-B85D-4893-9905-EFCBA661FBF7")]
    [ComImport]
    public interface CEditSetHelper : _CEditSetHelper, LormeVio._ISyncAction
    {
    }
}
