/*
 * Combines _CCreateCoolbarButton, XML serialization, _IAction and EvmeVio._IObject into one COM
 * interface; new CCreateCoolbarButton() instantiates CCreateCoolbarButtonClass through CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCreateCoolbarButtonClass))]
    [Guid("53509ADC-041A-58A3-A715-4D64B553FC0F")]
    [ComImport]
    public interface CCreateCoolbarButton : _CCreateCoolbarButton, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IObject
    {
    }
}
