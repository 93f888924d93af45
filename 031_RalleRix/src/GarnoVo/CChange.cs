/*
 * new CChange() creates a CChangeClass; it converts to _IAction and _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CChangeClass))]
    [Guid("E916DB06-22AB-5AA5-879F-52D574AECDF5")]
    [ComImport]
    public interface CChange : _CChange, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
