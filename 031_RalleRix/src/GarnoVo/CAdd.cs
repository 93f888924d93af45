/*
 * new CAdd() creates a CAddClass, passable wherever _IAction or _IXMLSerializable is expected.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using LormeVio;

namespace GarnoVo
{
    [CoClass(typeof(CAddClass))]
    [Guid("5FD85928-54FF-5254-A374-755CD066A97C")]
    [ComImport]
    public interface CAdd : _CAdd, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
