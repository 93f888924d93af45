/*
 * Makes new CCategories() create a CCategoriesClass; the inherited IEnumerable lets foreach walk
 * it, and _IXMLSerializable adds XML serialization.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Collections;
using MSXML2;

namespace RalleRix
{
    [CoClass(typeof(CCategoriesClass))]
    [Guid("C8D900AA-CB9C-4E88-AE30-7BCB3323013E")]
    [ComImport]
    public interface CCategories : _CCategories, LormeVio._IXMLSerializable, System.Collections.IEnumerable
    {
    }
}
