/*
 * Makes new CCulture() create a CCultureClass that also serves as LormeVio's culture, comparable
 * and XML-serializable interfaces.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCultureClass))]
    [Guid("6F6A3AB7-BA6D-5D51-B56B-EDAAC4B2CDBE")]
    [ComImport]
    public interface CCulture : _CCulture, LormeVio._ICulture, LormeVio._IComparable, LormeVio._IXMLSerializable
    {
    }
}
