/*
 * Makes new CCategory() create a CCategoryClass, with _CCategory's members plus XML serialization
 * through LormeVio._IXMLSerializable.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCategoryClass))]
    [Guid("37765B4D-E213-4FC9-95D8-801459F6BC0F")]
    [ComImport]
    public interface CCategory : _CCategory, LormeVio._IXMLSerializable
    {
    }
}
