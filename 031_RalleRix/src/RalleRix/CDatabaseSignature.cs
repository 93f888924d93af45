/*
 * COM interface joining _CDatabaseSignature with XML serialization; the CoClass attribute makes
 * new CDatabaseSignature() create a CDatabaseSignatureClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CDatabaseSignatureClass))]
    [Guid("4665D504-9385-471F-93F3-0EB4951B919E")]
    [ComImport]
    public interface CDatabaseSignature : _CDatabaseSignature, LormeVio._IXMLSerializable
    {
    }
}
