/*
 * CoClass-backed COM interface: `new CLicense()` creates a CLicenseClass with _CLicense and XML
 * serialization.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CLicenseClass))]
    [Guid("5389674F-4B48-523D-B2E1-0846BEE334C5")]
    [ComImport]
    public interface CLicense : _CLicense, LormeVio._IXMLSerializable
    {
    }
}
