/*
 * Combines _CSyncExport with _IContext, _IProperties, XML serialization and _IAction; new
 * CSyncExport() creates CSyncExportClass via CoClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;
using EvmeVio;

namespace GarnoVo
{
    [CoClass(typeof(CSyncExportClass))]
    [Guid("00A6E83F-7DE0-5828-8E6E-0233C00AF5B5")]
    [ComImport]
    public interface CSyncExport : _CSyncExport, _IContext, _IProperties, _IXMLSerializable, _IAction
    {
    }
}
