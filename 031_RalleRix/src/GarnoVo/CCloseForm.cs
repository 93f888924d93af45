/*
 * Empty COM interface joining _CCloseForm, _IXMLSerializable and _IAction; CoClass makes new
 * CCloseForm() create a CCloseFormClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CCloseFormClass))]
    [Guid("FA3AEABF-A1D5-520A-83C7-002EF8B872DF")]
    [ComImport]
    public interface CCloseForm : _CCloseForm, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
