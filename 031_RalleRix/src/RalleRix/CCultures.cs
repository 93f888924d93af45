/*
 * COM interface whose CoClass attribute lets new CCultures() create a CCulturesClass; it also
 * serializes to XML and supports foreach.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCulturesClass))]
    [Guid("C2B68CD0-82C0-4DF8-8859-C72AF6D3ECFA")]
    [ComImport]
    public interface CCultures : _CCultures, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
    }
}
