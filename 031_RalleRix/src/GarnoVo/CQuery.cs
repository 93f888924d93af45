/*
 * Empty COM interface over _CQuery, XML serialization and _IAction; new CQuery() creates a
 * CQueryClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CQueryClass))]
    [Guid("35DA4F05-128A-5937-828A-E15C898B9357")]
    [ComImport]
    public interface CQuery : _CQuery, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
