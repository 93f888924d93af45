/*
 * new CActionSet() creates a CActionSetClass; one reference carries the members of _CActionSet,
 * _IActionSet, _IXMLSerializable, _IAction and _IContext.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(CActionSetClass))]
    [Guid("448192B0-4B27-4E9E-84A4-A15AEB6885B8")]
    [ComImport]
    public interface CActionSet : _CActionSet, RalleRix._IActionSet, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }
}
