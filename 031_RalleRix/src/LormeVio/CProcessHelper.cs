/*
 * new CProcessHelper() creates a CProcessHelperClass whose interface also inherits
 * __CProcessHelper_Event.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(CProcessHelperClass))]
    [Guid("A6DEF40A-923F-493B-8127-E322B8C28C92")]
    [ComImport]
    public interface CProcessHelper : _CProcessHelper, __CProcessHelper_Event
    {
    }
}
