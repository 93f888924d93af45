/*
 * COM interface joining _CMember with XML serialization, _IMember and _IValue; new CMember()
 * creates a CMemberClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CMemberClass))]
    [Guid("1FC60ABC-6897-4B04-8F80-DFFD152BA9D5")]
    [ComImport]
    public interface CMember : _CMember, LormeVio._IXMLSerializable, EvmeVio._IMember, EvmeVio._IValue
    {
    }
}
