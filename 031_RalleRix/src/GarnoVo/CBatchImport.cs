/*
 * new CBatchImport() creates a CBatchImportClass carrying _IAction, _IXMLSerializable and
 * _IContext members beside its own.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CBatchImportClass))]
    [Guid("A5EBA724-0A54-5F55-B812-EFC360914966")]
    [ComImport]
    public interface CBatchImport : _CBatchImport, LormeVio._IXMLSerializable, RalleRix._IAction, EvmeVio._IContext
    {
    }
}
