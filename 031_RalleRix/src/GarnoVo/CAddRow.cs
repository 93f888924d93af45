/*
 * new CAddRow() creates a CAddRowClass that converts implicitly to _IAction and _IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(CAddRowClass))]
    [Guid("C8AD2293-9AB9-52D0-BE19-EF3AA70CA73A")]
    [ComImport]
    public interface CAddRow : _CAddRow, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
