/*
 * Unlike most action interfaces here, this one also carries EvmeVio._IContext; new CDelete()
 * creates a CDeleteClass instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CDeleteClass))]
    [Guid("956F28C1-A2B8-57C6-B9A3-2B6E146C9916")]
    [ComImport]
    public interface CDelete : _CDelete, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }
}
