/*
 * Marks processing instruction nodes; it adds no members, so all access goes through IXMLDOMNode.
 */
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MSXML2
{
    [ComImport, Guid("2933BF89-7B36-11D2-B20E-00C04F983E60"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IXMLDOMProcessingInstruction : IXMLDOMNode
    {
    }
}
