/*
 * COM interface with no members of its own; CoClass lets new CMoveNext() create CMoveNextClass,
 * exposing _CMoveNext, serialization and _IAction.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace GarnoVo
{
    [CoClass(typeof(CMoveNextClass))]
    [Guid("1FE2C6F6-4583-5E6E-A443-1904E8AC0E82")]
    [ComImport]
    public interface CMoveNext : _CMoveNext, LormeVio._IXMLSerializable, RalleRix._IAction
    {
    }
}
