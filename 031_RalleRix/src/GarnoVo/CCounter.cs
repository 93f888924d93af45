/*
 * COM interface whose members all come from _CCounter, _IXMLSerializable and _IAction; CoClass
 * maps new CCounter() to CCounterClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCounterClass))]
    [Guid("8F16D6D6-CE03-5F05-B5B5-5AD456D17E60")]
    [ComImport]
    public interface CCounter : _CCounter, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
