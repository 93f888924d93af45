/*
 * Empty COM interface combining _CSetDirtyState with XML serialization and _IAction; created as
 * CSetDirtyStateClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CSetDirtyStateClass))]
    [Guid("4C7E9751-7F46-52CB-A78D-58B940C16E85")]
    [ComImport]
    public interface CSetDirtyState : _CSetDirtyState, _IXMLSerializable, _IAction
    {
    }
}
