/*
 * COM interface joining _CMenuLocation with LormeVio._IXMLSerializable; new CMenuLocation()
 * creates a CMenuLocationClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace RalleRix
{
    [CoClass(typeof(CMenuLocationClass))]
    [Guid("D8B428CA-55D5-4191-B062-CA59EE886E25")]
    [ComImport]
    public interface CMenuLocation : _CMenuLocation, LormeVio._IXMLSerializable
    {
    }
}
