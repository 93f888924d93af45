/*
 * new IXMLDocumentUpdater() creates an IXMLDocumentUpdaterClass; its members come from
 * _IXMLDocumentUpdater.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace EvmeVio
{
    [CoClass(typeof(IXMLDocumentUpdaterClass))]
    [Guid("D7F88DF4-7ABB-42DA-9242-4A6808EF3A7D")]
    [ComImport]
    public interface IXMLDocumentUpdater : EvmeVio._IXMLDocumentUpdater
    {
    }
}
