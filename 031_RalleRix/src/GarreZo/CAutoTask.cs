/*
 * Because of its CoClass attribute, new CAutoTask() creates a CAutoTaskClass, typed as _CAutoTask,
 * LormeVio._IXMLSerializable and EvmeVio._IContext.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarreZo
{
    [CoClass(typeof(CAutoTaskClass))]
    [Guid("B544CB8C-EE84-4881-A894-FC810EA82CC5")]
    [ComImport]
    public interface CAutoTask : _CAutoTask, LormeVio._IXMLSerializable, EvmeVio._IContext
    {
    }
}
