/*
 * new DOMDocument26() creates DOMDocument26Class, which gives the IXMLDOMDocument2 members and the
 * document events interface on one reference.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace MSXML2
{
    [CoClass(typeof(DOMDocument26Class))]
    [Guid("CDD4037E-89FC-5360-A3EA-C7687851F3F0")]
    [ComImport]
    public interface DOMDocument26 : IXMLDOMDocument2, XMLDOMDocumentEvents_Event
    {
    }
}
