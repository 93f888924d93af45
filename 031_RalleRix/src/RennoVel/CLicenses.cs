/*
 * CoClass-backed COM interface: `new CLicenses()` creates a CLicensesClass with _CLicenses and XML
 * serialization.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RennoVel
{
    [CoClass(typeof(CLicensesClass))]
    [Guid("C3266C16-895F-4706-AB84-D6D6AA6AC96B")]
    [ComImport]
    public interface CLicenses : _CLicenses, LormeVio._IXMLSerializable
    {
    }
}
