/*
 * COM interface ISyncAction over _ISyncAction; new ISyncAction() creates an ISyncActionClass
 * object through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace LormeVio
{
    [CoClass(typeof(ISyncActionClass))]
    [Guid("FCDDAAC5-D45E-4C6A-BC29-88D1AD46883E")]
    [ComImport]
    public interface ISyncAction : _ISyncAction
    {
    }
}
