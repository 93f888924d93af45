/*
 * new CCloneRecord() creates a CCloneRecordClass, passable wherever _IAction or _IXMLSerializable
 * is needed.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCloneRecordClass))]
    [Guid("30CC9617-AC1D-5412-A8A4-191E68A31E9A")]
    [ComImport]
    public interface CCloneRecord : _CCloneRecord, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
