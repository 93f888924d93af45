/*
 * COM interface for CCreateUpdateRecordClass that adds EvmeVio._IContext to the serialization and
 * action members; it declares nothing itself.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCreateUpdateRecordClass))]
    [Guid("3CF93A4D-F475-54E5-A095-17613561A078")]
    [ComImport]
    public interface CCreateUpdateRecord : _CCreateUpdateRecord, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }
}
