/*
 * COM interface for CPrintClass; every member is inherited from _CPrint, _IXMLSerializable or
 * _IAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CPrintClass))]
    [Guid("543FD613-7F97-5A3C-BBFE-BC2A58F11EB1")]
    [ComImport]
    public interface CPrint : _CPrint, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
